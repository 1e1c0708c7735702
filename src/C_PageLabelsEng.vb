' Loads the label-sheet layouts from DBPagesLabel into a new C_SeznamPagesLabels and turns each
' current data row into a C_PageLabels marked as neither new nor edited. The stored font arrives
' as a Base64 string, which DeserializeFontObject decodes with a BinaryFormatter whose FontBinder
' admits only Font and its two enum helper types.
Imports System.Drawing
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Public Class C_PageLabelsEng
    ''' <summary>
    ''' Returns Nothing after a message box when the data layer gives no DataSet; an empty table
    ''' gives an empty list. Page_ID is read outside the Try, so a row whose Page_ID cannot be
    ''' converted to String throws out of the function instead of being skipped.
    ''' </summary>
    Public Function GetPagesLabelsAll() As C_SeznamPagesLabels
        Dim oDBPagesLabel As New DBPagesLabel
        Dim tabulka As DataSet
        Dim oRowColl() As DataRow
        GetPagesLabelsAll = Nothing

        tabulka = oDBPagesLabel.GetAllRecords
        If tabulka Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
            Exit Function
        End If

        GetPagesLabelsAll = New C_SeznamPagesLabels
        'Vybirame z tabulky a vkladame do seznamu
        oRowColl = tabulka.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)

        Dim oC_PageLabels As C_PageLabels
        Dim oRow As DataRow
        For Each oRow In oRowColl
            oC_PageLabels = New C_PageLabels
            With oC_PageLabels
                .Page_ID = CStr(oRow.Item("Page_ID"))
                ' A field that cannot be read leaves the whole record out of the list, so no
                ' layout with missing sizes or font is offered.
                Try
                    .Address = CStr(IIf(IsDBNull(oRow.Item("Address")), "", oRow.Item("Address")))
                    .PageSizeWidth = CInt(oRow.Item("PageSizeWidth"))
                    .PageSizeHeight = CInt(oRow.Item("PageSizeHeight"))
                    .LeftCornerDistanc = CInt(oRow.Item("LeftCornerDistanc"))
                    .UpCornerDistanc = CInt(oRow.Item("UpCornerDistanc"))
                    .ColumnsDistanc = CInt(oRow.Item("ColumnsDistanc"))
                    .RowsDistanc = CInt(oRow.Item("RowsDistanc"))
                    .ColumnsCount = CInt(oRow.Item("ColumnsCount"))
                    .RowsCount = CInt(oRow.Item("RowsCount"))
                    .PageLabelsFont = Me.DeserializeFontObject(CStr(oRow.Item("PageLabelsFont")))

                Catch ex As Exception
                    Continue For
                End Try
                .IsNew = False
                .IsEdit = False
                ' Parent is set here, before Add, so Add finds it already assigned; with IsNew
                ' False, Add raises no RecordsCountChanged while loading.
                .Parent = GetPagesLabelsAll
            End With
            GetPagesLabelsAll.Add(oC_PageLabels)
            oC_PageLabels = Nothing
        Next oRow
    End Function

    ''' <summary>
    ''' Base64 decoding happens before the Try, so malformed text throws FormatException; the
    ''' Finally closes the stream whether or not deserialization succeeds.
    ''' </summary>
    Private Function DeserializeFontObject(ByVal fnt As String) As Font

        Dim BinForm As New BinaryFormatter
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
                ' The type is looked up in the assembly that holds Font, whatever assembly name
                ' the stream records.
                Case "System.Drawing.Font", "System.Drawing.FontStyle", "System.Drawing.GraphicsUnit"
                    Return GetType(Font).Assembly.GetType(typeName)
            End Select
            ' Any other type stops deserialization, and the caller leaves that record out.
            Throw New System.Runtime.Serialization.SerializationException("Nepovolený typ: " & typeName)
        End Function
    End Class
End Class
