' Builds a C_SeznamEnvelopes collection with one C_Envelope per row returned by
' DBEnvelopes.GetAllRecords. Each column is copied inside its own Try, so a NULL or unconvertible
' value leaves that property at its type default instead of stopping the load. The two font
' columns hold Base64 text of a BinaryFormatter-serialized Font; DeserializeFontObject decodes it
' through FontOnlyBinder, and any failure there falls back to Arial 12 bold.
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data
Imports System.IO
Imports FirebirdSql.Data.FirebirdClient
Public Class C_EnvelopesEng
    ''' <summary>
    ''' Returns Nothing after a message box when the data layer yields no DataSet; otherwise it
    ''' returns a collection, which is empty when the first table has no rows.
    ''' </summary>
    Public Function GetEnvelopesAll() As C_SeznamEnvelopes
        Dim oDBEnvelopes As DBEnvelopes = New Laborator.DBEnvelopes()
        Dim mDataSet As System.Data.DataSet
        Dim oC_Envelopes As C_SeznamEnvelopes = Nothing
        Dim oC_Envelope As C_Envelope

        mDataSet = oDBEnvelopes.GetAllRecords
        If (mDataSet Is Nothing) Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
            GetEnvelopesAll = Nothing
            Exit Function
        End If

        ' Create collection object
        oC_Envelopes = New C_SeznamEnvelopes

        ' Enumerate through the Rows collection to populate class
        Dim oRowColl() As DataRow = mDataSet.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
        Dim oRow As DataRow
        For Each oRow In oRowColl
            ' Create a new envelope
            oC_Envelope = New C_Envelope
            With oC_Envelope
                ' Page_ID is the only column without a Try, so a NULL or failing value here ends
                ' the whole load with an exception.
                .Page_ID = oRow("Page_ID")
                ' NULL values
                Try
                    ' A DBNull cannot convert to Integer, so the empty catch swallows it and the
                    ' property keeps its default; the same holds below, where strings stay Nothing
                    ' and booleans stay False.
                    .PageSizeWidth = oRow("PageSizeWidth")
                Catch ex As Exception
                End Try
                Try
                    .PageSizeHeight = oRow("PageSizeHeight")
                Catch ex As Exception
                End Try
                Try
                    .PageLeftMargin = oRow("PageLeftMargin")
                Catch ex As Exception
                End Try
                Try
                    .Receiver = oRow("Receiver")
                Catch ex As Exception
                End Try
                Try
                    .Sender = oRow("Sender")
                Catch ex As Exception
                End Try
                Try
                    .PrintSender = oRow("PrintSender")
                Catch ex As Exception
                End Try
                Try
                    .Sender_Left = oRow("Sender_Left")
                Catch ex As Exception
                End Try
                Try
                    .Sender_Top = oRow("Sender_Top")
                Catch ex As Exception
                End Try
                Try
                    .Receiver_Left = oRow("Receiver_Left")
                Catch ex As Exception
                End Try
                Try
                    .Receiver_Top = oRow("Receiver_Top")
                Catch ex As Exception
                End Try
                Try
                    .Rotate = oRow("Rotate")
                Catch ex As Exception
                End Try
                Try
                    ' A NULL column, invalid Base64 or a type outside the binder's list all land
                    ' in this catch and give the default font.
                    .Sender_Font = DeserializeFontObject(oRow("Sender_Font"))
                Catch ex As Exception
                    .Sender_Font = New System.Drawing.Font("Arial", 12, FontStyle.Bold)
                End Try
                Try
                    .Receiver_Font = DeserializeFontObject(oRow("Receiver_Font"))
                Catch ex As Exception
                    .Receiver_Font = New System.Drawing.Font("Arial", 12, FontStyle.Bold)
                End Try
                Try
                    .PrintImage = oRow("PrintImage")
                Catch ex As Exception
                End Try
                Try
                    .ImageLogoTop = oRow("ImageLogoTop")
                Catch ex As Exception
                End Try
                Try
                    .ImageLogoLeft = oRow("ImageLogoLeft")
                Catch ex As Exception
                End Try
                Try
                    .ImageLogoHeight = oRow("ImageLogoHeight")
                Catch ex As Exception
                End Try
                Try
                    .ImageLogoWidth = oRow("ImageLogoWidth")
                Catch ex As Exception
                End Try

                ' Both flags are set False so freshly loaded records are not Dirty and Update does
                ' nothing for them.
                .IsNew = False
                .IsEdit = False

                ' Add to collection
                .Parent = oC_Envelopes
            End With
            ' Parent was assigned once inside the With block above; Add places the object in that
            ' same collection.
            oC_Envelopes.Add(oC_Envelope)
            oC_Envelope = Nothing
        Next

        Return oC_Envelopes
    End Function

    ''' <summary>
    ''' The column value arrives as Object and is converted to String, so a DBNull throws before
    ''' decoding starts. Base64 decoding runs outside the Try, so a FormatException reaches the
    ''' caller with nothing to close, while the deserialized Object is converted to Font on return.
    ''' </summary>
    Private Function DeserializeFontObject(ByVal fnt As String) As System.Drawing.Font
        Dim binaryFormatter As New BinaryFormatter
        binaryFormatter.Binder = New FontOnlyBinder
        Dim stream As New MemoryStream(Convert.FromBase64String(fnt))
        Try
            Return binaryFormatter.Deserialize(stream)
        Finally
            If Not stream Is Nothing Then
                stream.Close()
            End If
        End Try
    End Function

    ' Allows only the types that make up a serialized font
    Private Class FontOnlyBinder
        Inherits SerializationBinder

        ''' <summary>
        ''' Matches on the type name alone and ignores assemblyName. Any type other than Font,
        ''' FontStyle or GraphicsUnit throws SerializationException, which stops deserialization and
        ''' sends the caller to its fallback font.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            Select Case typeName
                Case "System.Drawing.Font"
                    Return GetType(System.Drawing.Font)
                Case "System.Drawing.FontStyle"
                    Return GetType(System.Drawing.FontStyle)
                Case "System.Drawing.GraphicsUnit"
                    Return GetType(System.Drawing.GraphicsUnit)
            End Select
            Throw New SerializationException("Unexpected type in font data: " & typeName)
        End Function
    End Class

End Class
