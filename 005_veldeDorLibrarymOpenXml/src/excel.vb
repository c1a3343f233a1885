Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Imports Newtonsoft.Json.Linq
Imports veldeDor.Library
Imports System.IO
Imports System.Reflection

''' <summary>
''' Reads and writes SpreadsheetML workbooks. Column letters, cell references and date serials
''' follow the spreadsheet conventions used throughout this module.
''' </summary>
Public Module Excel

  ''' <summary>
  ''' index is 0 for workbook- or table-level steps and 1 for row steps within one table in
  ''' WriteFromDataSet. min is always passed as 0.
  ''' </summary>
  Public Delegate Sub ProgressEventHandler(ByVal source As String, ByVal statusMessage As String, ByVal index As Int16, ByVal min As Long, ByVal current As Long, ByVal max As Long, ByVal userContext As Object)
  Public Event Progress As ProgressEventHandler

  ''' <summary>
  ''' These caches are filled on first use by Letters and ColLetterIndex and are never cleared.
  ''' </summary>
  Private _Letters As List(Of String) = Nothing
  Private _colIndexLetters As Dictionary(Of String, Long) = Nothing

  ''' <summary>
  ''' Names come back in the order of the Sheet elements in the workbook, which is the tab order.
  ''' </summary>
  Public Function GetTabNames(ByVal fileName As String) As List(Of String)
    Dim returnValue As List(Of String)
    Using doc As SpreadsheetDocument = SpreadsheetDocument.Open(fileName, False)
      Dim workbook = doc.WorkbookPart
      Dim sheets As IEnumerable(Of Sheet) = doc.WorkbookPart.Workbook.
                                            GetFirstChild(Of Sheets)().
                                            Elements(Of Sheet)()
      returnValue = sheets.Select(Function(s As Sheet) s.Name.Value).ToList
    End Using
    Return returnValue
  End Function

  ''' <summary>
  ''' Returns rows and cols counts per sheet name. A sheet whose count fails gets 0 for that count
  ''' instead of aborting the whole file.
  ''' </summary>
  Public Function GetInfos(ByVal fileName As String) As Dictionary(Of String, Dictionary(Of String, Long))
    Dim returnValue As New Dictionary(Of String, Dictionary(Of String, Long))

    Using doc As SpreadsheetDocument = SpreadsheetDocument.Open(fileName, False)

      Dim workbook = doc.WorkbookPart
      Dim sheets As IEnumerable(Of Sheet) = doc.WorkbookPart.Workbook.
                                            GetFirstChild(Of Sheets)().
                                            Elements(Of Sheet)()
      ' sheets: ' Sheet name '/' Key '/' value '
      Dim sheetInfos As Dictionary(Of String, Long) = Nothing
      For Each sheet As Sheet In sheets
        Dim sheetData As SheetData = CType(doc.WorkbookPart.GetPartById(sheet.Id.Value), WorksheetPart).
                                     Worksheet.
                                     GetFirstChild(Of SheetData)

        ' setup infos
        sheetInfos = New Dictionary(Of String, Long)
        ' A sheet with no SheetData ends up here and gets 0 rows.
        Try
          ' count rows
          sheetInfos.Add("rows", sheetData.Descendants(Of Row).LongCount)
        Catch ex As Exception
          sheetInfos.Add("rows", 0)
        End Try

        ' cols counts only the cells stored in the first row, so empty cells left out of that row
        ' are not counted. A sheet with no rows makes First throw and gets 0.
        Try
          ' count columns
          sheetInfos.Add("cols", sheetData.Descendants(Of Row).First.Descendants(Of Cell).LongCount())
        Catch ex As Exception
          sheetInfos.Add("cols", 0)
        End Try

        If Not IsNothing(sheet.Name) AndAlso Not IsNothing(sheet.Name.Value) Then
          ' If two sheets share a name, the later one's counts win.
          If Not returnValue.ContainsKey(sheet.Name.Value) Then
            returnValue.Add(sheet.Name.Value, sheetInfos)
          Else
            returnValue(sheet.Name.Value) = sheetInfos
          End If
        End If
      Next
    End Using

    Return returnValue
  End Function

  ''' <summary>
  ''' Resolves the index to a sheet name and re-opens the file through the by-name overload.
  ''' </summary>
  Public Function ReadAsDataTable(ByVal fileName As String,
                                  ByVal worksheetIndex As Integer,
                                  Optional ByVal trimColumnNames As Boolean = False,
                                  Optional ByVal mustHaveValueFields As List(Of String) = Nothing,
                                  Optional ByRef returnColumnInfos As List(Of Tools.ColumnInfo) = Nothing) As DataTable
    Dim worksheetName As String = String.Empty

    Using doc As SpreadsheetDocument = SpreadsheetDocument.Open(fileName, False)
      Dim sheets As IEnumerable(Of Sheet) = doc.WorkbookPart.Workbook.
                                            GetFirstChild(Of Sheets)().
                                            Elements(Of Sheet)()
      Dim relationshipId As String = String.Empty
      ' Any negative index means the first sheet. An index past the last sheet makes ElementAt
      ' throw.
      If worksheetIndex > -1 Then
        worksheetName = sheets.ElementAt(worksheetIndex).Name.Value
      Else
        ' A workbook without sheets leaves the name empty, which the by-name overload also treats
        ' as the first sheet.
        Try
          worksheetName = sheets.First().Name.Value
        Catch
        End Try
      End If
    End Using

    Return ReadAsDataTable(fileName, worksheetName, trimColumnNames, mustHaveValueFields, returnColumnInfos)
  End Function

  ''' <summary>
  ''' The first row becomes the column names. Every later row becomes a data row, matched to columns
  ''' by the letters in each cell's reference.
  ''' </summary>
  Public Function ReadAsDataTable(ByVal fileName As String,
                                  ByVal worksheetName As String,
                                  Optional ByVal trimColumnNames As Boolean = False,
                                  Optional ByVal mustHaveValueFields As List(Of String) = Nothing,
                                  Optional ByRef returnColumnInfos As List(Of Tools.ColumnInfo) = Nothing) As DataTable
    Dim returnValue As New DataTable
    ' This is reset before the file is opened, so callers never see column infos from an earlier
    ' call.
    returnColumnInfos = New List(Of Tools.ColumnInfo)

    Using doc As SpreadsheetDocument = SpreadsheetDocument.Open(fileName, False)
      Dim workbook = doc.WorkbookPart
      Dim sheets As IEnumerable(Of Sheet) = doc.WorkbookPart.Workbook.
                                            GetFirstChild(Of Sheets)().
                                            Elements(Of Sheet)()
      Dim relationshipId As String = String.Empty

      If Len(worksheetName) > 0 Then
        For Each s In sheets
          ' Matching ignores case, and the first matching sheet wins.
          If s.Name.Value.Equals(worksheetName, StringComparison.OrdinalIgnoreCase) Then
            relationshipId = s.Id.Value
            Try
              returnValue.TableName = s.Name.Value
            Catch
            End Try
            Exit For
          End If
        Next
      Else
        relationshipId = sheets.First.Id.Value
        Try
          returnValue.TableName = sheets.First.Name.Value
        Catch
        End Try
      End If

      ' get sheet part
      Dim sheetData As SheetData = CType(doc.WorkbookPart.GetPartById(relationshipId), WorksheetPart).
                                   Worksheet.
                                   GetFirstChild(Of SheetData)
      ' get rows
      Dim rows As IEnumerable(Of Row) = sheetData.Descendants(Of Row)

      Dim rowIndex As Integer = 0
      Dim colIndex As Integer = 0
      Dim value As Object = Nothing
      Dim columnName As String = String.Empty
      Dim columnIndex As Integer = 0
      Dim columnDefaultValue As Object = Nothing
      Dim columnType As Type = Nothing

      For Each r As Row In rows
        rowIndex += 1

        ' The first row's DataRow is created before any column exists, so it has no slots. The
        ' length check below then skips every assignment for it.
        Dim dataRow As DataRow = returnValue.NewRow

        For cellIndex As Integer = 0 To r.Descendants(Of Cell).Count - 1
          columnDefaultValue = Nothing
          columnType = GetType(String)
          ' Takes the zero-based column from the reference rather than the cell's position, so
          ' cells omitted from sparse rows do not shift values. For example, "C5" gives "C" and
          ' then 2.
          ' Cells without a reference (as WriteFromDataSet writes them) stand at their position.
          colIndex = If(r.Descendants(Of Cell).ElementAt(cellIndex).CellReference Is Nothing, cellIndex, CInt(GetColIndexByLetters(GetColumnName(r.Descendants(Of Cell).ElementAt(cellIndex).CellReference))))
          value = Excel.GetCellValue(doc, r.Descendants(Of Cell).ElementAt(cellIndex), columnType, columnDefaultValue)

          ' In the header row, value holds the cell text returned by GetCellValue.
          If rowIndex = 1 Then
            ' set column name:
            columnName = value
            If trimColumnNames Then columnName = Trim(columnName)
            ' Header cells left out before this one get placeholder columns, so columns line up
            ' with colIndex.
            While returnValue.Columns.Count < colIndex
              returnValue.Columns.Add()
            End While
            ' columnIndex is never reset, so suffixes count across the whole header. For example,
            ' headers A, A, B, B become A, A_1, B, B_2.
            While returnValue.Columns.Contains(columnName)
              ' column does already exist
              columnIndex += 1
              columnName = value & "_" & columnIndex.ToString
            End While
            ' set column-info
            returnValue.Columns.Add(columnName)
            returnColumnInfos.Add(New Tools.ColumnInfo With {.Name = columnName,
                                                             .Index = returnValue.Columns.Count - 1,
                                                             .Type = columnType,
                                                             .DefaultValue = columnDefaultValue})
          End If

          ' This also drops cells that lie right of the last header column.
          If dataRow.ItemArray.Length > colIndex Then
            dataRow(colIndex) = value
          End If
        Next

        ' check value-fields
        Dim valueFieldsCheck As Boolean = True
        If Not IsNothing(mustHaveValueFields) Then

          For Each vField As String In mustHaveValueFields
            If IsDBNull(dataRow(vField)) OrElse
             IsNothing(dataRow(vField)) OrElse
             Len(dataRow(vField).ToString) = 0 Then

              valueFieldsCheck = False

            End If
          Next

        End If

        If valueFieldsCheck Then
          ' add data row
          returnValue.Rows.Add(dataRow)
        End If

      Next
    End Using
    ' Removes the slot-less DataRow that was added for the header row. RemoveAt(0) throws when no
    ' row was added.
    returnValue.Rows.RemoveAt(0)

    Return returnValue
  End Function

  Public Function ReadAsJson(ByVal fileName As String,
                             ByVal worksheetName As String,
                             Optional ByVal trimColumnNames As Boolean = False,
                             Optional ByVal mustHaveValueFields As List(Of String) = Nothing,
                             Optional ByRef returnColumnInfos As List(Of Tools.ColumnInfo) = Nothing) As JObject
    ' The table goes through Tools.Serialize and is parsed back, so the JObject shape is whatever
    ' that serializer emits for a DataTable.
    Return JObject.Parse(Tools.Serialize(Of DataTable)(ReadAsDataTable(fileName,
                                                                     worksheetName,
                                                                     trimColumnNames,
                                                                     mustHaveValueFields,
                                                                     returnColumnInfos), True))
  End Function

  ''' <summary>
  ''' Every exception inside is caught. It is reported only through Progress, and only when
  ''' raiseProgress is True.
  ''' </summary>
  Public Sub WriteFromList(Of T)(ByVal data As List(Of T),
                                  ByVal savePath As String,
                                  Optional ByVal tablename As String = "data",
                                  Optional ByVal appendTab As Boolean = True,
                                  Optional ByVal raiseProgress As Boolean = False,
                                  Optional ByVal userContext As Object = Nothing)

    Dim rowCount As Integer
    Dim rowIndex As Long
    Dim fileInfo As FileInfo

    Try
      ' A Nothing list throws here and ends in the catch below.
      rowCount = data.Count
      rowIndex = 0

      If raiseProgress Then RaiseEvent Progress("WriteFromList", "add workbook", 0, 0, 0, rowCount, userContext)
      Dim document As SpreadsheetDocument = Nothing
      fileInfo = New FileInfo(savePath)

      ' create document
      If fileInfo.Exists Then
        If appendTab Then
          document = SpreadsheetDocument.Open(savePath, True)
        Else
          fileInfo.Delete()
          document = SpreadsheetDocument.Create(savePath, SpreadsheetDocumentType.Workbook)
        End If
      Else
        If Not fileInfo.Directory.Exists Then fileInfo.Directory.Create()
        document = SpreadsheetDocument.Create(savePath, SpreadsheetDocumentType.Workbook)
      End If

      Using document
        If raiseProgress Then RaiseEvent Progress("WriteFromList", "add workbook", 0, 0, 0, rowCount, userContext)

        ' add workbook
        If IsNothing(document.WorkbookPart) Then
          document.AddWorkbookPart()

          document.WorkbookPart.Workbook = New Workbook
          document.WorkbookPart.Workbook.Sheets = New Sheets
        End If

        If raiseProgress Then RaiseEvent Progress("WriteFromList", $"add worksheet '{tablename}'", 0, 0, 0, rowCount, userContext)

        ' add worksheet
        Dim workSheetPart As WorksheetPart = document.WorkbookPart.AddNewPart(Of WorksheetPart)()
        Dim sheetData As SheetData = New SheetData()
        workSheetPart.Worksheet = New Worksheet(sheetData)

        Dim sheets As Sheets = document.WorkbookPart.Workbook.GetFirstChild(Of Sheets)()
        Dim relationshipId As String = document.WorkbookPart.GetIdOfPart(workSheetPart)

        ' set sheet-id
        Dim nextSheetId As UInteger = 1UI
        If sheets.Elements(Of Sheet).Count > 0 Then
          ' The new sheet id is the largest existing id plus one, so ids stay unique even after
          ' gaps.
          nextSheetId = CType(sheets.Elements(Of Sheet).Select(Function(s As Sheet) s.SheetId.Value).Max + 1L, UInteger)
        End If

        ' create table (sheet)
        Dim newTable As Sheet = New Sheet With {.Id = relationshipId,
                                                .SheetId = nextSheetId,
                                                .Name = tablename}
        sheets.Append(newTable)
        ' add data
        ' set columns
        If raiseProgress Then RaiseEvent Progress("WriteFromList", $"add header-columns to '{tablename}'", 0, 0, rowIndex, rowCount, userContext)

        Dim headerRow As Row = New Row
        ' An empty list makes First throw, so nothing is written. Columns come from the runtime
        ' type of the first record.
        Dim firstRecord As T = data.First()
        Dim rowProperties As PropertyInfo() = firstRecord.GetType().GetProperties()

        ' Header and data loops use the same readable-property filter in the same order, which
        ' keeps every value under its header.
        For Each rpi In rowProperties.Where(Function(pi) pi.CanRead)
          Dim cell As Cell = New Cell

          ' A header cell holds the property's name, so it is text whatever the property's type.
          cell.DataType = CellValues.String
          cell.CellValue = New CellValue(rpi.Name)

          headerRow.AppendChild(Of Cell)(cell)
        Next

        sheetData.AppendChild(headerRow)

        ' set data
        If raiseProgress Then RaiseEvent Progress("WriteFromList", $"add records to '{tablename}'", 0, 0, rowIndex, rowCount, userContext)
        For Each record As T In data
          rowIndex += 1
          If raiseProgress Then RaiseEvent Progress("WriteFromList", $"add records to '{tablename}'", 0, 0, rowIndex, rowCount, userContext)
          Dim dataRow As Row = New Row

          For Each rpi In rowProperties.Where(Function(pi) pi.CanRead)
            Dim cell As Cell = New Cell
            ' A property that fails to read still gets an empty cell appended, so the following
            ' cells stay in their columns.
            Try
              Dim value = rpi.GetValue(record)
              ' A Nothing value also leaves an empty cell as a placeholder.
              If Not IsNothing(value) Then
                Select Case rpi.PropertyType
                  Case GetType(Short),
                   GetType(Integer),
                   GetType(Long)
                    cell.DataType = CellValues.Number
                    cell.CellValue = New CellValue(CStr(value))
                  Case GetType(DateTime)
                    cell.DataType = CellValues.Date
                    cell.CellValue = New CellValue(CType(value, DateTime))
                  Case GetType(Boolean)
                    cell.DataType = CellValues.Boolean
                    cell.CellValue = New CellValue(If(CBool(value), "1", "0"))
                  Case Else
                    cell.DataType = CellValues.String
                    cell.CellValue = New CellValue(value.ToString)
                End Select
              End If
            Catch ex As Exception
              Console.Write(ex.Message)
            End Try

            dataRow.AppendChild(Of Cell)(cell)
          Next

          ' append row
          sheetData.AppendChild(dataRow)
        Next

        If raiseProgress Then RaiseEvent Progress("WriteFromList", $"done for '{tablename}'", 0, 0, rowCount, rowCount, userContext)
      End Using
      document.Close()

    Catch ex As Exception
      If raiseProgress Then RaiseEvent Progress("WriteFromList", $"Error: {ex.Message}", 0, 0, 0, 0, userContext)
    End Try
  End Sub

  ''' <summary>
  ''' Write DataTable to Excel-file
  ''' </summary>
  ''' <param name="dt">DataTable</param>
  ''' <param name="savePath">The save-path</param>
  Public Sub WriteFromDataTable(ByVal dt As DataTable,
                                  ByVal savePath As String,
                                  Optional ByVal raiseProgress As Boolean = False,
                                  Optional ByVal userContext As Object = Nothing)
    ' write datatable to new dataset
    Dim newDataset As New DataSet
    ' DataSet.Tables.Add sets dt.DataSet. If dt already belonged to a set, that whole set is
    ' written, including its other tables.
    If IsNothing(dt.DataSet) Then
      newDataset.Tables.Add(dt)
    End If

    WriteFromDataSet(dt.DataSet, savePath, raiseProgress, userContext)
  End Sub

  ''' <summary>
  ''' Write DataSet to Excel-file
  ''' </summary>
  ''' <param name="ds">DataSet</param>
  ''' <param name="savePath">The save-path</param>
  Public Sub WriteFromDataSet(ByVal ds As DataSet,
                                ByVal savePath As String,
                                Optional ByVal raiseProgress As Boolean = False,
                                Optional ByVal userContext As Object = Nothing)

    ' Every table becomes its own sheet, named after the table, with a header row of column names.
    Dim tableCount As Integer = ds.Tables.Count
    Dim tableIndex As Long = 0
    Dim rowCount As Integer = 0
    Dim rowIndex As Long = 0

    If raiseProgress Then RaiseEvent Progress("WriteFromDataSet", $"add workbook", 0, 0, 0, tableCount, userContext)

    Using document As SpreadsheetDocument = SpreadsheetDocument.Create(savePath, SpreadsheetDocumentType.Workbook)
      ' add workbook
      document.AddWorkbookPart()
      document.WorkbookPart.Workbook = New Workbook
      document.WorkbookPart.Workbook.Sheets = New Sheets

      If raiseProgress Then RaiseEvent Progress("WriteFromDataSet", $"iterate tables", 0, 0, 0, tableCount, userContext)

      For Each dt As DataTable In ds.Tables
        tableIndex += 1
        If raiseProgress Then RaiseEvent Progress("WriteFromDataSet", $"read table '{dt.TableName}'", 0, 0, tableIndex, tableCount, userContext)

        ' rowIndex and rowCount still hold the previous table's figures at this point. They are
        ' reset only after the header is built.
        If raiseProgress Then RaiseEvent Progress("WriteFromDataSet", $"add worksheet '{dt.TableName}'", 1, 0, rowIndex, rowCount, userContext)
        ' add worksheet
        Dim workSheetPart As WorksheetPart = document.WorkbookPart.AddNewPart(Of WorksheetPart)()
        Dim sheetData As SheetData = New SheetData()
        workSheetPart.Worksheet = New Worksheet(sheetData)

        Dim sheets As Sheets = document.WorkbookPart.Workbook.GetFirstChild(Of Sheets)()
        Dim relationshipId As String = document.WorkbookPart.GetIdOfPart(workSheetPart)

        ' set sheet-id
        Dim sheetId As UInteger = 1UI
        If sheets.Elements(Of Sheet).Count > 0 Then
          sheetId = CType(sheets.Elements(Of Sheet).Select(Function(s As Sheet) s.SheetId.Value).Max + 1L, UInteger)
        End If

        ' create table (sheet)
        Dim newTable As Sheet = New Sheet With {.Id = relationshipId,
                                                .SheetId = sheetId,
                                                .Name = dt.TableName}
        sheets.Append(newTable)

        ' add data
        ' set columns
        If raiseProgress Then RaiseEvent Progress("WriteFromDataSet", $"add header-columns to '{dt.TableName}'", 1, 0, rowIndex, rowCount, userContext)

        Dim headerRow As Row = New Row
        Dim cols As List(Of String) = New List(Of String)
        For Each c As DataColumn In dt.Columns
          cols.Add(c.ColumnName)

          Dim cell As Cell = New Cell()
          cell.DataType = CellValues.String
          cell.CellValue = New CellValue(c.ColumnName)

          headerRow.AppendChild(Of Cell)(cell)
        Next
        sheetData.AppendChild(headerRow)

        ' setup row/column-indizes
        rowCount = dt.Rows.Count
        rowIndex = 0

        ' set data
        If raiseProgress Then RaiseEvent Progress("WriteFromDataSet", $"add records to '{dt.TableName}'", 1, 0, rowIndex, rowCount, userContext)
        ' All values are written as text. DBNull gives an empty string.
        For Each row As DataRow In dt.Rows
          rowIndex += 1
          If raiseProgress Then RaiseEvent Progress("WriteFromDataSet", $"add records to '{dt.TableName}'", 1, 0, rowIndex, rowCount, userContext)

          Dim r As Row = New Row

          For Each c As String In cols
            Dim cell As New Cell
            cell.DataType = CellValues.String
            cell.CellValue = New CellValue(row(c).ToString)
            r.AppendChild(Of Cell)(cell)
          Next

          ' append
          sheetData.AppendChild(Of Row)(r)
        Next

        If raiseProgress Then RaiseEvent Progress("WriteFromDataSet", $"done for '{dt.TableName}'", 1, 0, rowCount, rowCount, userContext)
      Next
    End Using
    If raiseProgress Then RaiseEvent Progress("WriteFromDataSet", $"done", 0, 0, tableCount, tableCount, userContext)
  End Sub

  ''' <summary>
  ''' Returns the raw text of the cell's value. returnType reports the declared cell type: Boolean,
  ''' DateTime, Decimal or String.
  ''' </summary>
  Public Function GetCellValue(ByVal document As SpreadsheetDocument,
                                ByVal cell As Cell,
                                Optional ByRef returnType As Type = Nothing,
                                Optional ByRef returnDefaultValue As Object = Nothing) As String
    Dim sharedStringTablePart As SharedStringTablePart
    Dim value As String = String.Empty

    returnType = GetType(String)
    returnDefaultValue = Nothing

    ' This may be Nothing in a workbook without shared strings. It is only dereferenced for
    ' SharedString cells.
    sharedStringTablePart = document.WorkbookPart.SharedStringTablePart

    ' but: prefer field-type to determine value-type
    If Not IsNothing(cell) AndAlso
       Not IsNothing(cell.CellValue) Then
      ' And: If the cell represents an integer number, you're done. 
      ' For dates, this code returns the serialized value that 
      ' represents the date. The code handles strings, Booleans, and 
      ' formulas differently. Strings are handled as an SST lookup.
      value = cell.CellValue.InnerText

      ' A cell with no data type keeps String here, although SpreadsheetML treats a missing type
      ' as a number.
      If Not IsNothing(cell.DataType) Then
        Select Case cell.DataType.Value
          Case CellValues.Boolean
            ' Boolean
            returnType = GetType(Boolean)
          Case CellValues.Date
            ' Date
            returnType = GetType(DateTime)
          Case CellValues.Number
            returnType = GetType(Decimal)
          Case Else
            returnType = GetType(String)
        End Select
      End If

      If Not IsNothing(cell.DataType) AndAlso
         cell.DataType.Value = CellValues.SharedString Then
        ' The cell represents an Text

        ' For shared strings, let the user know that you look up the value 
        ' in the Shared String table.
        ' Get the value in the SharedStringTable using the index in InnerText.
        ' Then, return the text value to the calling code.
        Return sharedStringTablePart.SharedStringTable.ChildElements(Integer.Parse(value)).InnerText
      Else
        Return value
      End If
    End If

    ' Reached when the cell or its CellValue is Nothing, for example inline strings, which keep
    ' their text outside CellValue. The result is an empty string.
    Return value

  End Function


  ''' <summary>
  ''' Calculates a Excel serial number from the given number of days, months and years
  ''' </summary>
  ''' <param name="nSerialDate">The Excel serial number to be converted</param>
  ''' <param name="nDay">Returns the day number after conversion</param>
  ''' <param name="nMonth">Returns the month number after conversion</param>
  ''' <param name="nYear">Returns the year after conversion</param>
  Public Sub SerialDateToDMY(ByRef nSerialDate As Decimal, ByRef nDay As Integer, ByRef nMonth As Integer, ByRef nYear As Integer)
    ' Excel/Lotus 123 have a bug with 29-02-1900. 1900 is not a
    ' leap year, but Excel/Lotus 123 think it is...
    If nSerialDate = 60 Then
      nDay = 29
      nMonth = 2
      nYear = 1900

      Exit Sub

    ElseIf nSerialDate < 60 Then
      ' Because of the 29-02-1900 bug, any serial date 
      ' under 60 is one off... Compensate.
      nSerialDate = nSerialDate + 1
    End If

    ' Modified Julian to DMY calculation with an addition of 2415019
    Dim l = CInt(nSerialDate + 68569 + 2415019)
    ' nSerialDate is ByRef, so the +1 above also changes the caller's variable. CInt on the line
    ' above rounds, so a time fraction over one half moves the result to the next day.
    Dim n = CInt(Fix(4 * l / 146097))
    l = l - CInt(Fix((146097 * n + 3) / 4))
    Dim i = CInt(Fix(4000 * (l + 1) / 1461001))
    l = l - CInt(Fix(1461 * i / 4)) + 31
    Dim j = CInt(Fix(80 * l / 2447))
    nDay = l - CInt(Fix(2447 * j / 80))
    l = CInt(Fix(j / 11))
    nMonth = j + 2 - 12 * l
    ' Example: serial 61 gives l = 2483649, n = 68, i = 0, j = 1, which is 1 March 1900. Serial 1
    ' is bumped to 2 and gives 1 January 1900.
    nYear = 100 * (n - 49) + i + l
  End Sub

  ''' <summary>
  ''' Calculates the serial number of an Excel date
  ''' </summary>
  ''' <param name="nDay">The day to be converted</param>
  ''' <param name="nMonth">The month to be converted</param>
  ''' <param name="nYear">The year to be converted</param>
  ''' <returns>The serial number of the given date</returns>
  Private Function DMYToExcelSerialDate(ByVal nDay As Integer, ByVal nMonth As Integer, ByVal nYear As Integer) As Decimal
    If nDay = 29 AndAlso nMonth = 2 AndAlso nYear = 1900 Then
      Return 60
    End If

    Dim nSerialDate As Decimal

    ' \ truncates toward zero, so (nMonth - 14) \ 12 is -1 for January and February and 0
    ' otherwise. Example: 1 March 1900 gives 2447175 + 30 - 51 + 1 - 2415019 - 32075 = 61.
    nSerialDate = CType((1461 * (nYear + 4800 + (nMonth - 14) \ 12)) \ 4 +
                        (367 * (nMonth - 2 - 12 * ((nMonth - 14) \ 12))) \ 12 -
                        (3 * ((nYear + 4900 + (nMonth - 14) \ 12) \ 100)) \ 4 +
                        nDay - 2415019 - 32075, Decimal)

    ' This mirrors the +1 in SerialDateToDMY, so 1 January 1900 maps back to serial 1.
    If nSerialDate < 60 Then
      ' Because of the 29-02-1900 bug, any serial date 
      ' under 60 is one off... Compensate.
      nSerialDate = nSerialDate - 1
    End If

    Return CType(nSerialDate, Integer)
  End Function

  ''' <summary>
  ''' Calculates a Excel serial number to a DateTime
  ''' </summary>
  ''' <param name="nSerialDate">The Excel serial number to be converted</param>
  ''' <returns>The date</returns>
  Public Function SerialDateToDateTime(ByRef nSerialDate As Decimal) As DateTime
    ' OLE automation day 0 is 30 December 1899. That matches spreadsheet serials from 61 (1 March
    ' 1900) onward, but serials below 60 come out one day early. The fraction carries the time of
    ' day.
    Return DateTime.FromOADate(CType(nSerialDate, Double))
  End Function

  Public Function DateTimeToSerialDate(ByVal [date] As DateTime) As Decimal
    ' The time of day is dropped, so the result is always a whole serial.
    Return DMYToExcelSerialDate([date].Day, [date].Month, [date].Year)
  End Function

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
  Public Function Letters() As List(Of String)
    If IsNothing(_Letters) Then
      _Letters = New List(Of String)
      _Letters.Add("A")
      _Letters.Add("B")
      _Letters.Add("C")
      _Letters.Add("D")
      _Letters.Add("E")
      _Letters.Add("F")
      _Letters.Add("G")
      _Letters.Add("H")
      _Letters.Add("I")
      _Letters.Add("J")
      _Letters.Add("K")
      _Letters.Add("L")
      _Letters.Add("M")
      _Letters.Add("N")
      _Letters.Add("O")
      _Letters.Add("P")
      _Letters.Add("Q")
      _Letters.Add("R")
      _Letters.Add("S")
      _Letters.Add("T")
      _Letters.Add("U")
      _Letters.Add("V")
      _Letters.Add("W")
      _Letters.Add("X")
      _Letters.Add("Y")
      _Letters.Add("Z")
    End If

    Return _Letters
  End Function

  Public Function ColLetterIndex() As Dictionary(Of String, Long)
    If IsNothing(_colIndexLetters) Then
      _colIndexLetters = New Dictionary(Of String, Long)
      ' Indexes are zero-based: A = 0, Z = 25, AA = 26, ZZ = 701, AAA = 702, ZZZ = 18277, giving
      ' 18278 entries in all.
      Dim charCount As Integer = Letters.Count
      Dim index As Long = -1

      ' A-Z
      For i As Integer = 1 To charCount
        index += 1
        _colIndexLetters.Add(Letters()(i - 1), index)
      Next

      ' AA-ZZ
      For i = 1 To charCount
        For j = 1 To charCount
          index += 1
          _colIndexLetters.Add(Letters()(i - 1) &
                               Letters()(j - 1),
                               index)
        Next
      Next

      ' AAA-ZZZ
      For i = 1 To charCount
        For j = 1 To charCount
          For k = 1 To charCount
            index += 1
            _colIndexLetters.Add(Letters()(i - 1) &
                                 Letters()(j - 1) &
                                 Letters()(k - 1),
                                 index)
          Next
        Next
      Next
    End If

    Return _colIndexLetters
  End Function

  ''' <summary>
  ''' index is zero-based, the same numbering GetColIndexByLetters returns.
  ''' </summary>
  Public Function GetColLetterByIndex(ByVal index As Integer) As String
    Return ColLetterIndex.Keys(index).ToUpper
  End Function

  Public Function GetColIndexByLetters(ByVal colLetters As String) As Long
    ' Upper-casing makes lower-case references work. Letters outside A through ZZZ, or an empty
    ' string, are not keys and throw KeyNotFoundException.
    Return ColLetterIndex()(colLetters.ToUpper)
  End Function

  Private ReadOnly Property GetColLetters As List(Of String)
    Get
      Return ColLetterIndex.Keys.ToList
    End Get
  End Property

  ''' <summary>
  ''' Returns the first run of letters. For example, "AB12" gives "AB". A reference without letters
  ''' gives an empty string.
  ''' </summary>
  Public Function GetColumnName(ByVal cellReference As String) As String
    ' Create a regular expression for the column name of the cell.
    Dim regex As System.Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex("[A-Za-z]+")
    Dim match As System.Text.RegularExpressions.Match = regex.Match(cellReference)

    Return match.Value
  End Function

  ''' <summary>
  ''' Returns the zero-based position of the text in the shared string table, adding it once if
  ''' missing. Lookup scans every item.
  ''' </summary>
  Public Function InsertSharedStringItem(ByVal text As String, ByVal shareStringPart As SharedStringTablePart) As Integer
    ' If the part does not contain a SharedStringTable, create one.
    If shareStringPart.SharedStringTable Is Nothing Then
      shareStringPart.SharedStringTable = New SharedStringTable()
    End If

    ' Iterate through all the items in the SharedStringTable. If the text already exists, return its index.
    Dim i As Integer = 0
    For Each item As SharedStringItem In shareStringPart.SharedStringTable.Elements(Of SharedStringItem)()
      If item.InnerText = text Then
        Return i
      End If
      i += 1
    Next

    ' The text does not exist in the part. Create the SharedStringItem and return its index.
    shareStringPart.SharedStringTable.AppendChild(New SharedStringItem(New DocumentFormat.OpenXml.Spreadsheet.Text(text)))
    shareStringPart.SharedStringTable.Save()
    ' After a full scan, i equals the item count, which is the index of the item just appended.
    Return i
  End Function

  ''' <summary>
  ''' Given a WorkbookPart, inserts a new worksheet.
  ''' </summary>
  Public Function InsertWorksheet(ByVal workbookPart As WorkbookPart, removeSheets As Boolean, worksheetName As String) As WorksheetPart
    ' The worksheet parts and their Sheet entries in the workbook are deleted here.
    If removeSheets Then
      Dim toDelete = workbookPart.GetPartsOfType(Of WorksheetPart)()
      workbookPart.DeleteParts(toDelete)
      workbookPart.Workbook.GetFirstChild(Of Sheets)()?.RemoveAllChildren(Of Sheet)()
    End If

    ' Add a new worksheet part to the workbook.
    Dim newWorksheetPart As WorksheetPart = workbookPart.AddNewPart(Of WorksheetPart)()
    newWorksheetPart.Worksheet = New Worksheet(New SheetData())
    newWorksheetPart.Worksheet.Save()

    Dim sheets As Sheets = workbookPart.Workbook.GetFirstChild(Of Sheets)()

    If IsNothing(sheets) Then
      workbookPart.Workbook.Sheets = New Sheets
      workbookPart.Workbook.Save()
      sheets = workbookPart.Workbook.GetFirstChild(Of Sheets)()
    End If

    Dim relationshipId As String = workbookPart.GetIdOfPart(newWorksheetPart)

    ' Get a unique ID for the new worksheet.
    Dim sheetId As Long = 1

    ' sheets was created above if missing, so this branch is not taken after that step.
    If IsNothing(sheets) Then
      sheetId = 1
    ElseIf sheets.Elements(Of Sheet).Count > 0 Then
      sheetId = sheets.Elements(Of Sheet).Select(Function(s As Sheet) s.SheetId.Value).Max + 1L
    End If

    ' Give the new worksheet a name.
    If Len(worksheetName) = 0 Then worksheetName = "Sheet" & sheetId.ToString

    ' Append the new worksheet and associate it with the workbook.
    Dim sheet As New Sheet
    sheet.Id = relationshipId
    sheet.SheetId = CUInt(sheetId)
    sheet.Name = worksheetName
    sheets.Append(sheet)
    workbookPart.Workbook.Save()

    Return newWorksheetPart
  End Function

#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths


  'Given a column name, a row index, and a WorksheetPart, inserts a cell into the worksheet. 
  ' If the cell already exists, returns it.
  Public Function InsertCellInWorksheet(columnName As String, rowIndex As UInt32, worksheetPart As WorksheetPart) As Cell
    ' Every existing row must carry a RowIndex, and every cell in the target row a CellReference,
    ' or the lookups below throw.
    Dim worksheet As Worksheet = worksheetPart.Worksheet
    Dim sheetData As SheetData = worksheet.GetFirstChild(Of SheetData)()
    Dim cellReference As String = columnName & rowIndex.ToString()

    ' If the worksheet does not contain a row with the specified row index, insert one.
    Dim row As Row
    If sheetData.Elements(Of Row).Where(Function(r) r.RowIndex.Value = rowIndex).Count() <> 0 Then
      row = sheetData.Elements(Of Row).Where(Function(r) r.RowIndex.Value = rowIndex).First()
    Else
      row = New Row()
      row.RowIndex = rowIndex
      sheetData.Append(row)
    End If

    ' If there is not a cell with the specified column name, insert one.  
    If row.Elements(Of Cell).Where(Function(c) c.CellReference.Value = columnName + rowIndex.ToString()).Count() > 0 Then
      Return row.Elements(Of Cell).Where(Function(c) c.CellReference.Value = cellReference).First()
    Else
      ' Cells must be in sequential order according to CellReference. Determine where to insert the new cell.
      Dim refCell As Cell = Nothing
      ' The insertion point is the first cell whose column index is greater than the new one's.
      For Each cell As Cell In row.Elements(Of Cell)()
        If GetColIndexByLetters(GetColumnName(cell.CellReference.Value)) > GetColIndexByLetters(columnName) Then
          refCell = cell
          Exit For
        End If
      Next

      Dim newCell As New Cell With {.CellReference = cellReference}
      ' When no later cell is found, refCell stays Nothing and the new cell is appended at the end
      ' of the row.
      row.InsertBefore(newCell, refCell)

      worksheet.Save()
      Return newCell
    End If
  End Function


End Module
