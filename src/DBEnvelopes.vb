' Stores envelope layouts as rows of an "Envelopes" table kept in Envelopes.xml next to the
' executable: page size, margin, sender and receiver text and positions, fonts, rotation and a
' logo box. The constructor either creates the file with four default layouts or adds the
' PageLeftMargin column to an older file that lacks it. Each public method first rolls back
' in-memory changes that were never accepted and reloads the file into the one shared DataSet. The
' three editing methods then write the whole DataSet back, so the file on disk is the store
' between calls. Fonts are kept as Base64 text of their binary-serialized form.
Imports System.Data.OleDb
Imports System.Data
Imports System.Windows.Forms
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Public Class DBEnvelopes

    Dim dsCommand As OleDbDataAdapter
    ''' <summary>
    ''' The path is built from the program's start folder, so the data file stays with the
    ''' executable rather than following the working directory.
    ''' </summary>
    Private DBListEnvelopes_filename As String = System.Windows.Forms.Application.StartupPath & "/Envelopes.xml"
    ''' <summary>
    ''' All methods of an instance share this one DataSet. GetAllRecords hands out this same object,
    ''' so a caller's reference also sees later reloads and edits made through the instance.
    ''' </summary>
    Private oDataSet As New DataSet()

    Public Sub New()
        Dim fiTest As System.IO.FileInfo
        fiTest = New System.IO.FileInfo(DBListEnvelopes_filename)
        ' A missing file triggers CreateTable, which writes the file with defaults. An existing
        ' file goes through CheckAndRepairTable, so layouts saved without PageLeftMargin gain that
        ' column before any other method reads it.
        If (Not fiTest.Exists) Then
            CreateTable()
        Else
            CheckAndRepairTable()
        End If

    End Sub

    '//Updatam datele din tabela
    Public Function UpdatePage(ByVal Page_ID As String, ByVal PageSizeWidth As Int32, ByVal PageSizeHeight As Int32, ByVal PageLeftMargin As Int32, _
                                ByVal Receiver As String, ByVal Sender As String, ByVal PrintSender As Boolean, _
                               ByVal Sender_Left As Int32, ByVal Sender_Top As Int32, ByVal Receiver_Left As Int32, _
                               ByVal Receiver_Top As Int32, ByVal Rotate As Boolean, _
                               ByVal Sender_Font As Font, ByVal Receiver_Font As Font, ByVal PrintImage As Boolean, ByVal ImageLogoTop As Int32, ByVal ImageLogoLeft As Int32, ByVal ImageLogoHeight As Int32, ByVal ImageLogoWidth As Int32) As Boolean
        ' Discards row edits and additions not yet accepted, then reloads the file, so the search
        ' below starts from the table as loaded from disk.
        oDataSet.RejectChanges()
        oDataSet.ReadXml(DBListEnvelopes_filename)
        Dim oTable As DataTable = oDataSet.Tables("Envelopes")
        For Each row As DataRow In oTable.Rows
            ' Page_ID is compared as text against each row, and only the first matching row is
            ' changed. When no row matches, the file is still rewritten and True is still
            ' returned.
            If (Page_ID = row("Page_ID").ToString()) Then
                row("Page_ID") = Page_ID
                ' The columns were created without a type, so they hold strings: a width of 162 is
                ' stored, and later read back, as "162".
                row("PageSizeWidth") = PageSizeWidth
                row("PageSizeHeight") = PageSizeHeight
                row("PageLeftMargin") = PageLeftMargin
                row("Receiver") = Receiver
                row("Sender") = Sender
                row("PrintSender") = PrintSender
                row("Sender_Left") = Sender_Left
                row("Sender_Top") = Sender_Top
                row("Receiver_Left") = Receiver_Left
                row("Receiver_Top") = Receiver_Top
                row("Rotate") = Rotate
                ' Fonts go through SerializeFontObject. If serialization fails, the column gets an
                ' empty string instead of an exception reaching the caller.
                row("Sender_Font") = SerializeFontObject(Sender_Font)
                row("Receiver_Font") = SerializeFontObject(Receiver_Font)
                row("PrintImage") = PrintImage
                row("ImageLogoTop") = ImageLogoTop
                row("ImageLogoLeft") = ImageLogoLeft
                row("ImageLogoHeight") = ImageLogoHeight
                row("ImageLogoWidth") = ImageLogoWidth
                Exit For
            End If
        Next
        ' Writes the whole DataSet, not only the changed row, replacing the previous file
        ' contents.
        oDataSet.WriteXml(DBListEnvelopes_filename)
        Return True
    End Function

    '//Inseram datele
    Public Function InsertPage(ByVal Page_ID As String, ByVal PageSizeWidth As Int32, ByVal PageSizeHeight As Int32, ByVal PageLeftMargin As Int32, _
                               ByVal Receiver As String, ByVal Sender As String, ByVal PrintSender As Boolean, _
                               ByVal Sender_Left As Int32, ByVal Sender_Top As Int32, ByVal Receiver_Left As Int32, _
                               ByVal Receiver_Top As Int32, ByVal Rotate As Boolean, _
                               ByVal Sender_Font As Font, ByVal Receiver_Font As Font, ByVal PrintImage As Boolean, ByVal ImageLogoTop As Int32, ByVal ImageLogoLeft As Int32, ByVal ImageLogoHeight As Int32, ByVal ImageLogoWidth As Int32) As Boolean
        oDataSet.RejectChanges()
        oDataSet.ReadXml(DBListEnvelopes_filename)
        Dim oTable As DataTable = oDataSet.Tables("Envelopes")
        Dim oRow As DataRow
        ' No check is made for an existing Page_ID. Inserting an ID already present leaves two
        ' rows with it, and UpdatePage and DeletePage then act only on the first.
        oRow = oTable.NewRow()
        ' The row is added empty and filled afterwards. This works because the untyped columns
        ' accept nulls until they are set.
        oTable.Rows.Add(oRow)
        oRow("Page_ID") = Page_ID
        oRow("PageSizeWidth") = PageSizeWidth
        oRow("PageSizeHeight") = PageSizeHeight
        oRow("PageLeftMargin") = PageLeftMargin
        oRow("Receiver") = Receiver
        oRow("Sender") = Sender
        oRow("PrintSender") = PrintSender
        oRow("Sender_Left") = Sender_Left
        oRow("Sender_Top") = Sender_Top
        oRow("Receiver_Left") = Receiver_Left
        oRow("Receiver_Top") = Receiver_Top
        oRow("Rotate") = Rotate
        oRow("Sender_Font") = SerializeFontObject(Sender_Font)
        oRow("Receiver_Font") = SerializeFontObject(Receiver_Font)
        oRow("PrintImage") = PrintImage
        oRow("ImageLogoTop") = ImageLogoTop
        oRow("ImageLogoLeft") = ImageLogoLeft
        oRow("ImageLogoHeight") = ImageLogoHeight
        oRow("ImageLogoWidth") = ImageLogoWidth
        oDataSet.WriteXml(DBListEnvelopes_filename)
        Return True
    End Function

    Public Function DeletePage(ByVal Page_ID As String) As Boolean
        oDataSet.RejectChanges()
        oDataSet.ReadXml(DBListEnvelopes_filename)
        Dim oTable As DataTable = oDataSet.Tables("Envelopes")
        For Each row As DataRow In oTable.Rows
            If (Page_ID = row("Page_ID").ToString()) Then
                ' Leaving the loop right after Remove is required, because removing from Rows
                ' while For Each enumerates it would make the next iteration throw. A Page_ID that
                ' is not found removes nothing, but the file is still rewritten.
                oTable.Rows.Remove(row)
                Exit For
            End If
        Next
        oDataSet.WriteXml(DBListEnvelopes_filename)
        Return True
    End Function

    '//Ne transmitem setul de date
    Public Function GetAllRecords() As DataSet
        ' Returns the shared DataSet itself after reloading it; callers read the "Envelopes" table
        ' inside it.
        oDataSet.RejectChanges()
        oDataSet.ReadXml(DBListEnvelopes_filename)
        Return oDataSet
    End Function

    '//Creem tabela oDataSet
    Private Sub CreateTable()
        ' The constructor calls this only when the file is absent. It builds the schema that the
        ' other methods address by column name, then seeds four layouts.
        oDataSet.Tables.Add("Envelopes")
        Dim oRow As DataRow
        Dim oTable As DataTable = oDataSet.Tables("Envelopes")
        ' Columns.Add with only a name gives String columns, so every value, numbers and booleans
        ' included, is saved and reloaded as text, such as "True" or "12".
        oTable.Columns.Add("Page_ID")
        oTable.Columns.Add("PageSizeWidth")
        oTable.Columns.Add("PageSizeHeight")
        oTable.Columns.Add("PageLeftMargin")
        oTable.Columns.Add("Receiver")
        oTable.Columns.Add("Sender")
        oTable.Columns.Add("PrintSender")
        oTable.Columns.Add("Sender_Left")
        oTable.Columns.Add("Sender_Top")
        oTable.Columns.Add("Receiver_Left")
        oTable.Columns.Add("Receiver_Top")
        oTable.Columns.Add("Rotate")
        oTable.Columns.Add("Sender_Font")
        oTable.Columns.Add("Receiver_Font")
        oTable.Columns.Add("PrintImage")
        oTable.Columns.Add("ImageLogoTop")
        oTable.Columns.Add("ImageLogoLeft")
        oTable.Columns.Add("ImageLogoHeight")
        oTable.Columns.Add("ImageLogoWidth")

        oRow = oTable.NewRow()
        oTable.Rows.Add(oRow)
        ' Each default ID ends with the height and then the width of its row. Here 114 and 162
        ' match PageSizeHeight and PageSizeWidth below.
        oRow("Page_ID") = "C6_114_162"
        oRow("PageSizeWidth") = 162
        oRow("PageSizeHeight") = 114
        oRow("PageLeftMargin") = 0
        oRow("Receiver") = "Receiver"
        oRow("Sender") = "Sender"
        oRow("PrintSender") = True
        oRow("Sender_Left") = 10
        oRow("Sender_Top") = 10
        oRow("Receiver_Left") = 120
        oRow("Receiver_Top") = 65
        oRow("Rotate") = True
        ' Larger formats get larger default fonts: size 12 for the two layouts 114 high, 14 for
        ' the one 162 high, and 16 for the one 229 high.
        oRow("Sender_Font") = SerializeFontObject(New Font("Arial", 12, FontStyle.Bold))
        oRow("Receiver_Font") = SerializeFontObject(New Font("Arial", 12, FontStyle.Bold))
        oRow("PrintImage") = True
        oRow("ImageLogoTop") = 10
        oRow("ImageLogoLeft") = 10
        oRow("ImageLogoHeight") = 50
        oRow("ImageLogoWidth") = 50

        '// ENV_C65_114_229
        oRow = oTable.NewRow()
        oTable.Rows.Add(oRow)
        oRow("Page_ID") = "C65_114_229"
        oRow("PageSizeWidth") = 229
        oRow("PageSizeHeight") = 114
        oRow("PageLeftMargin") = 0
        oRow("Receiver") = "Receiver"
        oRow("Sender") = "Sender"
        oRow("PrintSender") = True
        oRow("Sender_Left") = 10
        oRow("Sender_Top") = 10
        oRow("Receiver_Left") = 120
        oRow("Receiver_Top") = 65
        oRow("Rotate") = True
        oRow("Sender_Font") = SerializeFontObject(New Font("Arial", 12, FontStyle.Bold))
        oRow("Receiver_Font") = SerializeFontObject(New Font("Arial", 12, FontStyle.Bold))
        oRow("PrintImage") = True
        oRow("ImageLogoTop") = 10
        oRow("ImageLogoLeft") = 10
        oRow("ImageLogoHeight") = 50
        oRow("ImageLogoWidth") = 50
        '// ENV_C5_162_229
        oRow = oTable.NewRow()
        oTable.Rows.Add(oRow)
        oRow("Page_ID") = "C5_162_229"
        oRow("PageSizeWidth") = 229
        oRow("PageSizeHeight") = 162
        oRow("PageLeftMargin") = 0
        oRow("Receiver") = "Receiver"
        oRow("Sender") = "Sender"
        oRow("PrintSender") = True
        oRow("Sender_Left") = 10
        oRow("Sender_Top") = 10
        ' The receiver position grows with the page: 120/65 on the layouts 114 high, 130/91 here,
        ' and 180/130 on the largest.
        oRow("Receiver_Left") = 130
        oRow("Receiver_Top") = 91
        oRow("Rotate") = True
        oRow("Sender_Font") = SerializeFontObject(New Font("Arial", 14, FontStyle.Bold))
        oRow("Receiver_Font") = SerializeFontObject(New Font("Arial", 14, FontStyle.Bold))
        oRow("PrintImage") = True
        oRow("ImageLogoTop") = 10
        oRow("ImageLogoLeft") = 10
        oRow("ImageLogoHeight") = 50
        oRow("ImageLogoWidth") = 50
        '// ENV_C4_229_324
        oRow = oTable.NewRow()
        oTable.Rows.Add(oRow)
        oRow("Page_ID") = "C4_229_324"
        oRow("PageSizeWidth") = 324
        oRow("PageSizeHeight") = 229
        oRow("PageLeftMargin") = 0
        oRow("Receiver") = "Receiver"
        oRow("Sender") = "Sender"
        oRow("PrintSender") = True
        oRow("Sender_Left") = 10
        oRow("Sender_Top") = 10
        oRow("Receiver_Left") = 180
        oRow("Receiver_Top") = 130
        oRow("Rotate") = True
        oRow("Sender_Font") = SerializeFontObject(New Font("Arial", 16, FontStyle.Bold))
        oRow("Receiver_Font") = SerializeFontObject(New Font("Arial", 16, FontStyle.Bold))
        oRow("PrintImage") = True
        oRow("ImageLogoTop") = 10
        oRow("ImageLogoLeft") = 10
        oRow("ImageLogoHeight") = 50
        oRow("ImageLogoWidth") = 50

        oDataSet.WriteXml(DBListEnvelopes_filename)
        ' The seeded rows are still in the Added state, because WriteXml does not accept them.
        ' Rolling back empties the table, so later reads take the rows from the file.
        oDataSet.RejectChanges()
    End Sub

    Private Function CheckAndRepairTable() As Boolean
        ' This runs on a fresh DataSet, so no rollback is needed before this first load.
        oDataSet.ReadXml(DBListEnvelopes_filename)
        Dim oRow As DataRow
        Dim oTable As DataTable = oDataSet.Tables("Envelopes")
        ' Only the PageLeftMargin column is checked. A file missing any other column is left as it
        ' is.
        If (oTable.Columns.Contains("PageLeftMargin") = False) Then
            oTable.Columns.Add("PageLeftMargin")
            For Each oRow In oTable.Rows
                ' Existing layouts get a margin of 0, the same value CreateTable gives its
                ' defaults. The file is then rewritten once with the new column.
                oRow("PageLeftMargin") = 0
            Next
            oDataSet.WriteXml(DBListEnvelopes_filename)
        Else
            ' When nothing was added, the file is not rewritten and the loaded state is rolled
            ' back.
            oDataSet.RejectChanges()
        End If
        ' The result is always True, and the constructor ignores it.
        Return True
    End Function

    Private Function SerializeFontObject(ByVal fnt As Font) As String
        ' Turns a Font into a string the XML file can hold: the font is binary-serialized into
        ' memory, then the bytes are encoded as Base64.
        Dim oBinaryFormatter As New BinaryFormatter
        Dim oMemoryStream As New MemoryStream

        Try
            oBinaryFormatter.Serialize(oMemoryStream, fnt)
            Return Convert.ToBase64String(oMemoryStream.ToArray())
        Catch
            Return String.Empty
        Finally
            ' The stream is closed on both the success path and the failure path, after the return
            ' value has been computed.
            oMemoryStream.Close()
        End Try

    End Function

End Class
