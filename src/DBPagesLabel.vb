' Keeps label sheet layouts as rows of a "PagesLabels" table in PagesLabels.xml next to the
' executable: page size, corner offsets, gaps between columns and rows, grid counts, an address
' text and a font. The constructor writes the file with one default layout only when the file is
' missing; an existing file is used as it is, with no column repair. Each public method rolls back
' unaccepted in-memory changes and reloads the file into the shared DataSet, and the editing
' methods then write the whole DataSet back. The font is stored as Base64 text of its
' binary-serialized form.
Imports System.Data.OleDb
Imports System.Data
Imports System.Windows.Forms
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Public Class DBPagesLabel

    Dim dsCommand As OleDbDataAdapter
    ''' <summary>
    ''' The path is resolved from the program's start folder rather than the working directory.
    ''' </summary>
    Private DBListPagesLabels_filename As String = System.Windows.Forms.Application.StartupPath & "/PagesLabels.xml"
    ''' <summary>
    ''' Every method shares this DataSet. GetAllRecords returns this very object, so what a caller
    ''' holds changes on later calls to the instance.
    ''' </summary>
    Private oDataSet As New DataSet()

    Public Sub New()
        Dim fiTest As System.IO.FileInfo
        fiTest = New System.IO.FileInfo(DBListPagesLabels_filename)
        ' Only creation happens here. Unlike the envelope store, an existing file is not checked
        ' for missing columns.
        If (Not fiTest.Exists) Then
            CreateTable()
        End If
    End Sub

    '//Updatam datele din tabela
    Public Function UpdatePage(ByVal Page_ID As String, ByVal Address As String, ByVal PageSizeWidth As Int32, _
                               ByVal PageSizeHeight As Int32, ByVal LeftCornerDistanc As Int32, ByVal UpCornerDistanc As Int32, _
                               ByVal ColumnsDistanc As Int32, ByVal RowsDistanc As Int32, ByVal ColumnsCount As Int32, ByVal RowsCount As Int32, _
                               ByVal PageLabelsFont As Font) As Boolean
        ' Dropping unaccepted edits and reloading first makes the search below start from the
        ' table as loaded from the file.
        oDataSet.RejectChanges()
        oDataSet.ReadXml(DBListPagesLabels_filename)
        Dim oTable As DataTable = oDataSet.Tables("PagesLabels")
        For Each row As DataRow In oTable.Rows
            ' Page_ID is compared as text, and only the first match is updated. With no match, the
            ' file is rewritten anyway and True is returned.
            If (Page_ID = row("Page_ID").ToString()) Then
                row("Page_ID") = Page_ID
                row("Address") = Address
                row("PageSizeWidth") = PageSizeWidth
                row("PageSizeHeight") = PageSizeHeight
                row("LeftCornerDistanc") = LeftCornerDistanc
                row("UpCornerDistanc") = UpCornerDistanc
                row("ColumnsDistanc") = ColumnsDistanc
                row("RowsDistanc") = RowsDistanc
                row("ColumnsCount") = ColumnsCount
                row("RowsCount") = RowsCount
                ' A font that cannot be serialized is stored as an empty string.
                row("PageLabelsFont") = SerializeFontObject(PageLabelsFont)
                Exit For
            End If
        Next
        oDataSet.WriteXml(DBListPagesLabels_filename)
        Return True
    End Function

    '//Inseram datele
    Public Function InsertPage(ByVal Page_ID As String, ByVal Address As String, ByVal PageSizeWidth As Int32, _
                               ByVal PageSizeHeight As Int32, ByVal LeftCornerDistanc As Int32, ByVal UpCornerDistanc As Int32, _
                               ByVal ColumnsDistanc As Int32, ByVal RowsDistanc As Int32, ByVal ColumnsCount As Int32, ByVal RowsCount As Int32, _
                               ByVal PageLabelsFont As Font) As Boolean
        oDataSet.RejectChanges()
        oDataSet.ReadXml(DBListPagesLabels_filename)
        Dim oTable As DataTable = oDataSet.Tables("PagesLabels")
        Dim oRow As DataRow
        ' Inserting does not check for an existing Page_ID. A repeated ID gives two rows, and
        ' update or delete then reach only the first.
        oRow = oTable.NewRow()
        oTable.Rows.Add(oRow)
        oRow("Page_ID") = Page_ID
        oRow("Address") = Address
        oRow("PageSizeWidth") = PageSizeWidth
        oRow("PageSizeHeight") = PageSizeHeight
        oRow("LeftCornerDistanc") = LeftCornerDistanc
        oRow("UpCornerDistanc") = UpCornerDistanc
        oRow("ColumnsDistanc") = ColumnsDistanc
        oRow("RowsDistanc") = RowsDistanc
        oRow("ColumnsCount") = ColumnsCount
        oRow("RowsCount") = RowsCount
        oRow("PageLabelsFont") = SerializeFontObject(PageLabelsFont)
        oDataSet.WriteXml(DBListPagesLabels_filename)
        Return True
    End Function

    Public Function DeletePage(ByVal Page_ID As String) As Boolean
        oDataSet.RejectChanges()
        oDataSet.ReadXml(DBListPagesLabels_filename)
        Dim oTable As DataTable = oDataSet.Tables("PagesLabels")
        For Each row As DataRow In oTable.Rows
            If (Page_ID = row("Page_ID").ToString()) Then
                ' Leaving the loop at once after Remove keeps For Each from continuing over a
                ' collection it has just changed, which would throw.
                oTable.Rows.Remove(row)
                Exit For
            End If
        Next
        oDataSet.WriteXml(DBListPagesLabels_filename)
        Return True
    End Function

    '//Ne transmitem setul de date
    Public Function GetAllRecords() As DataSet
        oDataSet.RejectChanges()
        ' Hands back the shared DataSet after reloading it; the data is in its "PagesLabels"
        ' table.
        oDataSet.ReadXml(DBListPagesLabels_filename)
        Return oDataSet
    End Function

    '//Creem tabela oDataSet
    Private Sub CreateTable()
        ' Columns added by name only are String columns, so 210 is written, and read back, as
        ' "210".
        oDataSet.Tables.Add("PagesLabels")
        Dim oRow As DataRow
        Dim oTable As DataTable = oDataSet.Tables("PagesLabels")
        oTable.Columns.Add("Page_ID")
        oTable.Columns.Add("Address")
        oTable.Columns.Add("PageSizeWidth")
        oTable.Columns.Add("PageSizeHeight")
        oTable.Columns.Add("LeftCornerDistanc")
        oTable.Columns.Add("UpCornerDistanc")
        oTable.Columns.Add("ColumnsDistanc")
        oTable.Columns.Add("RowsDistanc")
        oTable.Columns.Add("ColumnsCount")
        oTable.Columns.Add("RowsCount")
        oTable.Columns.Add("PageLabelsFont")


        oRow = oTable.NewRow()
        oTable.Rows.Add(oRow)
        ' The default layout has ID "1" and a grid of 2 columns by 12 rows, 24 positions in all.
        oRow("Page_ID") = "1"
        oRow("Address") = "Testing address"
        oRow("PageSizeWidth") = 210
        oRow("PageSizeHeight") = 300
        oRow("LeftCornerDistanc") = 20
        oRow("UpCornerDistanc") = 5
        oRow("ColumnsDistanc") = 950
        oRow("RowsDistanc") = 250
        oRow("ColumnsCount") = 2
        oRow("RowsCount") = 12
        oRow("PageLabelsFont") = SerializeFontObject(New Font("Arial", 12, FontStyle.Bold))

        oDataSet.WriteXml(DBListPagesLabels_filename)
        ' Drops the added row from memory once it is on disk, so the next ReadXml does not list it
        ' twice.
        oDataSet.RejectChanges()
    End Sub

    Private Function SerializeFontObject(ByVal fnt As Font) As String
        ' Binary-serializes the font into memory and returns the bytes as Base64 so they fit in an
        ' XML text column. Failures return an empty string, and the stream is closed either way.
        Dim oBinaryFormatter As New BinaryFormatter
        Dim oMemoryStream As New MemoryStream

        Try
            oBinaryFormatter.Serialize(oMemoryStream, fnt)
            Return Convert.ToBase64String(oMemoryStream.ToArray())
        Catch
            Return String.Empty
        Finally
            oMemoryStream.Close()
        End Try

    End Function

End Class
