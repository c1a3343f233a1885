' Reads delimited text files with TextFieldParser and writes xlsx workbooks with the Open XML SDK,
' keeping all values as text in both directions. On the read side, the header record becomes a
' list of column descriptors with duplicate names renamed. Each later record then becomes a JSON
' object keyed by those names, and rows missing required values are filtered out. ReadAsDataTable
' reuses that JSON result to build a DataTable. On the write side, a DataTable is wrapped into a
' DataSet and written as one sheet per table, while object lists are written through reflection on
' the first item's properties. GetCellValue and GetColumnName read values and column letters back
' out of existing spreadsheet cells.
Imports System
Imports System.Collections.Generic
Imports System.Linq
Imports System.Text
Imports Newtonsoft.Json.Linq
Imports System.Data
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports System.IO
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet

Public Module CSV

    ''' <summary>
    ''' Returns a dictionary with one entry keyed by the file's name (without directory), whose
    ''' value holds "rows" and "cols"; a missing file yields an empty dictionary rather than an
    ''' exception. The file is read twice: once through the parser for the column count, once as raw
    ''' lines for the row count.
    ''' </summary>
    Public Function GetInfos(ByVal fileName As String, Optional ByVal splitString As String = ",") As Dictionary(Of String, Dictionary(Of String, Long))
        Dim ret As New Dictionary(Of String, Dictionary(Of String, Long))
        Dim fi As New FileInfo(fileName)
        Dim rows As Long = -1
        Dim cols As Long = 0
        If (fi.Exists) Then
            Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8

            Using sr As IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(fi.FullName, encoding)
                Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(sr)
                    parser.HasFieldsEnclosedInQuotes = True
                    parser.SetDelimiters(splitString)
                    Dim firstFields As String() = parser.ReadFields
                    ' ReadFields returns Nothing for an empty file, leaving cols at 0; otherwise
                    ' cols is the field count of the first record only, with quoted delimiters
                    ' honoured.
                    If Not IsNothing(firstFields) Then cols = firstFields.Length
                    parser.Close()
                End Using
            End Using

            rows = -1
            ' Counts physical lines starting from -1 so the header is excluded: a header plus 3
            ' data lines gives rows = 3. Because lines are counted rather than parsed records, a
            ' quoted field spanning two lines adds one to the count. An empty file leaves rows at
            ' -1, which is clamped to 0 below.
            Using sr As StreamReader = fi.OpenText
                Do While (Not (sr.ReadLine) Is Nothing)
                    rows += 1
                Loop
                If rows < 0 Then rows = 0
            End Using

            Dim fiInfos As New Dictionary(Of String, Long)
            Try
                fiInfos.Add("rows", rows)
            Catch ex As Exception
                fiInfos.Add("rows", 0)
            End Try

            Try
                fiInfos.Add("cols", cols)
            Catch ex As Exception
                fiInfos.Add("cols", 0)
            End Try

            ret.Add(fi.Name, fiInfos)
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Serialises the JSON array from ReadAsJson to text and lets Json.NET deserialise it as a
    ''' DataTable, so column names come from the renamed headers and every value arrives as a
    ''' string. returnColumnInfos is passed through ByRef, so the caller still receives the header
    ''' descriptors.
    ''' </summary>
    Public Function ReadAsDataTable(ByVal fileName As String, Optional ByVal splitString As String = ",", Optional ByVal encoding As System.Text.Encoding = Nothing, Optional ByVal trimColumnNames As Boolean = False, Optional ByVal mustHaveValueFields As List(Of String) = Nothing, Optional ByRef returnColumnInfos As List(Of Tools.ColumnInfo) = Nothing) As DataTable
        Return Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataTable)(ReadAsJson(fileName, "data", splitString, encoding, trimColumnNames, mustHaveValueFields, returnColumnInfos).Item("data").ToString)
    End Function

    ''' <summary>
    ''' Returns a JObject with a single property named recordsPropertyName holding an array of row
    ''' objects. A missing file throws FileNotFoundException instead of returning an empty array.
    ''' returnColumnInfos is replaced with a new list on every call, so any list the caller passed
    ''' in is discarded.
    ''' </summary>
    Public Function ReadAsJson(ByVal fileName As String, ByVal recordsPropertyName As String, Optional ByVal splitString As String = ",", Optional ByVal encoding As System.Text.Encoding = Nothing, Optional ByVal trimColumnNames As Boolean = False, Optional ByVal mustHaveValueFields As List(Of String) = Nothing, Optional ByRef returnColumnInfos As List(Of Tools.ColumnInfo) = Nothing) As Newtonsoft.Json.Linq.JObject
        Dim fi As New FileInfo(fileName)
        Dim ret As New JArray

        returnColumnInfos = New List(Of Tools.ColumnInfo)

        If (fi.Exists) Then
            If (IsNothing(encoding)) Then encoding = System.Text.Encoding.UTF8

            Using sr As IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(fi.FullName, encoding)
                Using p As New Microsoft.VisualBasic.FileIO.TextFieldParser(sr)
                    p.HasFieldsEnclosedInQuotes = True
                    p.SetDelimiters(splitString)
                    Dim fields As String()
                    ' lineNo counts records returned by ReadFields, not physical lines, so a
                    ' quoted multi-line field still counts once; record 0 is always treated as the
                    ' header.
                    Dim lineNo As Int32 = -1
                    Dim itemNo As Int32 = -1
                    Dim fieldName As String = String.Empty

                    Dim duplicateValue As Int32 = 0

                    While Not p.EndOfData
                        lineNo += 1 ' index of lines (starts with 0)
                        fields = p.ReadFields
                        itemNo = -1
                        If (lineNo = 0) Then
                            'Columns

                            For Each value As String In fields
                                itemNo += 1
                                duplicateValue = 0
                                fieldName = value

                                If (trimColumnNames) Then
                                    fieldName = Trim(fieldName)
                                End If

                                ' Header names are compared case-insensitively against those
                                ' already accepted, and a numeric suffix is tried until the name
                                ' is unique. For headers "Id", "id", "ID" the result is "Id",
                                ' "id_1", "ID_2", since "ID_1" collides with "id_1". The suffixed
                                ' name is built from the untrimmed value.
                                While (returnColumnInfos.Any(Function(m) m.Name.Equals(fieldName, StringComparison.OrdinalIgnoreCase)))
                                    duplicateValue += 1
                                    fieldName = value & "_" & duplicateValue.ToString
                                End While

                                ' Every column is recorded as String with an empty default; Index
                                ' is the field's position in the header record.
                                returnColumnInfos.Add(New Tools.ColumnInfo With {.Name = fieldName, .Index = itemNo, .Type = GetType(String), .DefaultValue = String.Empty})
                            Next
                        Else
                            'Data
                            Dim obj As New JObject
                            For Each value As String In fields
                                itemNo += 1
                                ' Fields beyond the header's column count are dropped. A record
                                ' with fewer fields simply has no property for its trailing
                                ' columns.
                                If itemNo >= returnColumnInfos.Count Then Continue For
                                Dim ci As Tools.ColumnInfo = returnColumnInfos.Item(itemNo)
                                Try
                                    ' Any failure adding the property is only written to the
                                    ' console, and the row keeps its other fields.
                                    obj.Add(New JProperty(ci.Name, New JValue(value)))
                                Catch ex As Exception
                                    Console.Write(ex.Message)
                                End Try
                                ci = Nothing
                            Next
                            Try
                                Dim loadThisRow As Boolean = True
                                If Not IsNothing(mustHaveValueFields) Then
                                    For Each field As String In mustHaveValueFields
                                        ' obj.Item returns Nothing when the property is absent,
                                        ' which covers short records and names not present in the
                                        ' header. An empty string fails the Len check. Either case
                                        ' drops the row. The lookup is case-sensitive, unlike the
                                        ' duplicate-name check above.
                                        If IsDBNull(obj.Item(field)) OrElse IsNothing(obj.Item(field)) OrElse Len(obj.Item(field).ToString) = 0 Then
                                            loadThisRow = False
                                        End If
                                    Next
                                End If
                                ' Rows failing any required field are silently omitted; nothing
                                ' records how many were skipped.
                                If (loadThisRow) Then
                                    ret.Add(obj)
                                End If
                            Catch ex As Exception
                                Console.Write(ex.Message)
                            End Try
                        End If
                    End While

                    p.Close()
                End Using
            End Using
        Else
            Throw New FileNotFoundException("File '" & fileName & "' not found!", fileName)
        End If

        Return New JObject(New JProperty(recordsPropertyName, ret))

    End Function

    ''' <summary>
    ''' Columns come from the readable properties of the first item's runtime type, and the same
    ''' property list is applied to every entry. The list must be non-empty, because First throws on
    ''' an empty list. Entries of another type fail in GetValue and get empty cells.
    ''' </summary>
    Public Sub WriteFromList(ByVal data As List(Of Object), ByVal savePath As String, Optional ByVal tablename As String = "Data")

        ' Create a spreadsheet document by supplying the filepath.
        ' By default, AutoSave = true, Editable = true, and Type = xlsx.
        Using spreadsheetDocument As SpreadsheetDocument = SpreadsheetDocument.Create(savePath, SpreadsheetDocumentType.Workbook)

            ' Add a WorkbookPart to the document.
            spreadsheetDocument.AddWorkbookPart()
            spreadsheetDocument.WorkbookPart.Workbook = New Workbook()

            ' Add Sheets to the Workbook.
            spreadsheetDocument.WorkbookPart.Workbook.Sheets = New Sheets()

            ' Add a WorksheetPart to the WorkbookPart.
            Dim worksheetPart As WorksheetPart = spreadsheetDocument.WorkbookPart.AddNewPart(Of WorksheetPart)()

            ' Add Sheet Data.
            Dim sheetData As SheetData = New SheetData()
            worksheetPart.Worksheet = New Worksheet(sheetData)

            ' Get the sheets collection.
            Dim sheets As Sheets = spreadsheetDocument.WorkbookPart.Workbook.GetFirstChild(Of Sheets)()

            ' The relationship id links the sheet entry in the workbook to its worksheet part; the
            ' Sheet element needs it to locate its data.
            Dim relationshipId As String = spreadsheetDocument.WorkbookPart.GetIdOfPart(worksheetPart)

            ' Find the next available sheet ID.
            Dim sheetId As UInteger = 1
            ' The Sheets collection was created empty just above, so in this method the branch is
            ' not taken and the single sheet always gets ID 1.
            If sheets.Elements(Of Sheet).Count() > 0 Then
                sheetId = (From s In sheets.Elements(Of Sheet)() Select s.SheetId.Value).Max() + 1
            End If


            ' Append a new worksheet and associate it with the workbook.
            Dim newSheet As Sheet = New Sheet With {
            .Id = relationshipId,
            .SheetId = sheetId,
            .Name = tablename
            }
            sheets.Append(newSheet)

            ' Add the header row here.
            Dim hrow As Row = New Row()
            ' Header cells hold the property names in the order GetProperties returns them, all
            ' typed as strings.
            For Each [property] As System.Reflection.PropertyInfo In data.First.GetType.GetProperties.Where(Function(pi) pi.CanRead)
                Dim cell As Cell = New Cell()
                cell.DataType = CellValues.String
                cell.CellValue = New CellValue([property].Name)
                hrow.AppendChild(cell)
            Next
            sheetData.AppendChild(hrow)

            ' Add the data rows here.
            For Each entry As Object In data
                Dim cellvalue As String = String.Empty
                Dim row As Row = New Row() ' Create a row as row
                For Each [property] As System.Reflection.PropertyInfo In data.First.GetType.GetProperties.Where(Function(pi) pi.CanRead)
                    Dim cell As Cell = New Cell()
                    cell.DataType = CellValues.String

                    Try
                        ' A property whose value is Nothing makes ToString throw, so the cell is
                        ' written as an empty string, as is any other failure while reading the
                        ' value.
                        cellvalue = [property].GetValue(entry).ToString
                    Catch ex As Exception
                        cellvalue = ""
                    End Try

                    ' Every value is written as text, so numbers and dates lose their numeric type
                    ' in the spreadsheet.
                    cell.CellValue = New CellValue(cellvalue)
                    row.AppendChild(cell)
                Next

                sheetData.AppendChild(row)
            Next


        End Using


    End Sub

    Public Sub WriteFromDataTable(ByVal dt As DataTable, ByVal savePath As String)

        Dim ds As New DataSet

        If IsNothing(dt.DataSet) Then
            ' Adding the table to ds sets dt.DataSet; the table stays attached to ds afterwards.
            ' A table already in a DataSet is written through a copy, so only that table is
            ' written.
            ds.Tables.Add(dt)
        Else
            ds.Tables.Add(dt.Copy())
        End If

        ' The sheet is named after dt.TableName; for a copied table that is the original's name.
        WriteFromDataSet(ds, savePath)

    End Sub

    ''' <summary>
    ''' Writes one sheet per table, in the order of ds.Tables, each with a header row of column
    ''' names followed by one row per DataRow. Sheet IDs are assigned as the current maximum plus
    ''' one, so three tables get IDs 1, 2 and 3.
    ''' </summary>
    Public Sub WriteFromDataSet(ByVal ds As DataSet, ByVal savePath As String)

        ' Create a spreadsheet document by supplying the filepath.
        ' By default, AutoSave = true, Editable = true, and Type = xlsx.
        Using spreadsheetDocument As SpreadsheetDocument = SpreadsheetDocument.Create(savePath, SpreadsheetDocumentType.Workbook)

            ' Add a WorkbookPart to the document.
            spreadsheetDocument.AddWorkbookPart()
            spreadsheetDocument.WorkbookPart.Workbook = New Workbook()

            ' Add Sheets to the Workbook.
            spreadsheetDocument.WorkbookPart.Workbook.Sheets = New Sheets()

            For Each dt As DataTable In ds.Tables

                ' Add a WorksheetPart to the WorkbookPart.
                Dim worksheetPart As WorksheetPart = spreadsheetDocument.WorkbookPart.AddNewPart(Of WorksheetPart)()

                ' Add Sheet Data.
                Dim sheetData As SheetData = New SheetData()
                worksheetPart.Worksheet = New Worksheet(sheetData)

                ' Get the sheets collection.
                Dim sheets As Sheets = spreadsheetDocument.WorkbookPart.Workbook.GetFirstChild(Of Sheets)()

                Dim relationshipId As String = spreadsheetDocument.WorkbookPart.GetIdOfPart(worksheetPart)

                ' Find the next available sheet ID.
                Dim sheetId As UInteger = 1
                ' For the second table, the existing sheet has ID 1, so Max + 1 gives 2.
                If sheets.Elements(Of Sheet).Count() > 0 Then
                    sheetId = (From s In sheets.Elements(Of Sheet)() Select s.SheetId.Value).Max() + 1
                End If


                ' Append a new worksheet and associate it with the workbook.
                Dim newSheet As Sheet = New Sheet With {
                .Id = relationshipId,
                .SheetId = sheetId,
                .Name = dt.TableName
                }
                sheets.Append(newSheet)

                ' Add the header row here.
                Dim hrow As Row = New Row()
                ' The header list fixes the cell order for every data row, so values line up under
                ' their column names.
                Dim header As New List(Of String)
                For Each column As DataColumn In dt.Columns
                    header.Add(column.ColumnName)

                    Dim cell As Cell = New Cell()
                    cell.DataType = CellValues.String
                    cell.CellValue = New CellValue(column.ColumnName)
                    hrow.AppendChild(cell)
                Next

                sheetData.AppendChild(hrow)

                ' Add the data rows here.
                For Each row As DataRow In dt.Rows
                    Dim xrow As Row = New Row ' Create a row as xrow
                    For Each str As String In header
                        Dim cell As Cell = New Cell()
                        cell.DataType = CellValues.String
                        ' DBNull.Value.ToString gives an empty string, so null fields become empty
                        ' text cells rather than blank cells.
                        cell.CellValue = New CellValue(row.Item(str).ToString)
                        xrow.AppendChild(cell)
                    Next

                    sheetData.AppendChild(xrow)
                Next

            Next

        End Using

    End Sub

    ''' <summary>
    ''' Returns the cell's text, resolving shared-string indexes to their string. returnType reports
    ''' a .NET type inferred from the cell's DataType and defaults to String, including when the
    ''' cell has no DataType. returnDefaultValue is always set to Nothing. A Nothing cell or a cell
    ''' without a value returns an empty string.
    ''' </summary>
    Public Function [GetCellValue](ByVal document As SpreadsheetDocument, ByVal cell As Cell, Optional ByRef returnType As Type = Nothing, Optional ByRef returnDefaultValue As Object = Nothing) As String

        returnType = GetType(String)
        returnDefaultValue = Nothing

        ' Read before the null check. It is dereferenced only for shared-string cells, so other
        ' cell types are handled even when the workbook has no shared string part.
        Dim stringTablePart As SharedStringTablePart = document.WorkbookPart.SharedStringTablePart
        Dim outputString As String = String.Empty

        If Not IsNothing(cell) AndAlso Not IsNothing(cell.CellValue) Then
            ' Text returns the plain cell text, so characters such as "&" come back unescaped.
            outputString = cell.CellValue.Text
            If Not IsNothing(cell.DataType) Then
                Select Case cell.DataType.Value
                    Case CellValues.Boolean
                        returnType = GetType(Boolean)
                    Case CellValues.Number
                        returnType = GetType(Decimal)
                    Case CellValues.Date
                        returnType = GetType(Date)
                    Case Else
                        returnType = GetType(String)
                End Select
            End If
            If Not IsNothing(cell.DataType) AndAlso cell.DataType.Value = CellValues.SharedString Then
                ' A shared-string cell stores a zero-based index: a value of "3" returns the
                ' fourth entry's InnerText, which joins all runs of a rich-text entry. The
                ' reported type stays String through the Case Else branch.
                Return stringTablePart.SharedStringTable.ChildElements(Integer.Parse(outputString)).InnerText
            Else
                Return outputString
            End If
        Else
            Return outputString
        End If
    End Function

    ''' <summary>
    ''' Given a cell name, parses the specified cell to get the column name.
    ''' </summary>
    ''' <param name="cellReference">Address of the cell (ie. B2)</param>
    ''' <returns>Column Name (ie. B)</returns>
    Public Function GetColumnName(ByVal cellReference As String) As String
        ' Create a regular expression to match the column name portion of the cell name.
        Dim regex As System.Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex("[A-Za-z]+")
        ' Takes the first run of letters, so "AB12" gives "AB" and "$B$2" gives "B". A reference
        ' without letters yields an empty string, because a failed Match has an empty Value.
        Dim match As System.Text.RegularExpressions.Match = regex.Match(cellReference)
        Return match.Value
    End Function

End Module
