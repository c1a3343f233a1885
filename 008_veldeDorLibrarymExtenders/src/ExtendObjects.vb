Option Compare Text

Imports System.Globalization
Imports System.IO
Imports System.Reflection

Imports System.Runtime.CompilerServices
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text
Imports System.Web

Imports Newtonsoft.Json
Imports System.Collections.Immutable
Imports System.Data

''' <summary>
''' Provides extension methods for object-related operations such as type parsing,
''' serialization (binary, JSON, XML), data conversion, property reflection, and copying/comparing values.
''' </summary>
Public Module ExtendObjects
  Private _props As ImmutableDictionary(Of String, ImmutableList(Of PropertyInfo)) = Nothing
  Private _maps As ImmutableDictionary(Of String, ImmutableList(Of PropertyMap)) = Nothing

  ''' <summary>
  ''' Attempts to convert the object to type <typeparamref name="T"/>.
  ''' </summary>
  ''' <typeparam name="T">The target type.</typeparam>
  ''' <param name="sender">The object to convert.</param>
  ''' <param name="defaultValue">The default value to return if conversion fails.</param>
  ''' <param name="returnMsg">Outputs error or informational messages.</param>
  ''' <returns>The converted object of type <typeparamref name="T"/>, or the default value if conversion fails.</returns>
  <System.Runtime.CompilerServices.Extension>
  Public Function TryParseTo(Of T)(sender As Object, Optional defaultValue As T = Nothing, Optional ByRef returnMsg As String = "") As T
    Dim type = GetType(T)
    If IsNothing(type) Then Return Nothing
    Dim vReturn As Object = Nothing
    Try
      Select Case type
        Case GetType(Date), GetType(Global.System.Nullable(Of Date))
          If IsNothing(sender) Then
            vReturn = Nothing
          Else
            If Not sender.GetType() Is type Then
              Dim date1 As Date = Date.MinValue
              Dim listOfCultures = New List(Of String)()
              listOfCultures.Add("de-DE")
              listOfCultures.Add("en-EN")
              listOfCultures.AddRange(CultureInfo.GetCultures(CultureTypes.AllCultures).Select(Function(c) c.Name))
              Dim provider As IFormatProvider = Nothing
              Dim styles As DateTimeStyles = DateTimeStyles.None

              vReturn = defaultValue 'Set default value
              For Each culture As String In listOfCultures
                provider = New CultureInfo(culture)
                If Date.TryParse(sender.ToString, provider, styles, date1) Then
                  vReturn = date1
                  Exit For
                End If
              Next
            Else
              vReturn = sender
            End If
          End If

        Case GetType(Guid), GetType(Global.System.Nullable(Of Guid))
          If IsNothing(sender) Then
            vReturn = Nothing
          Else
            If Not sender.GetType() Is type Then
              Dim guid1 As Guid = Guid.Empty
              If Guid.TryParse(sender.ToString, guid1) Then
                vReturn = guid1
              Else
                vReturn = defaultValue
              End If
            Else
              vReturn = sender
            End If
          End If

        Case GetType(Short), GetType(Global.System.Nullable(Of Short))
          If IsNothing(sender) Then
            vReturn = Nothing
          Else
            If Not sender.GetType Is type Then
              Dim value As Short = Nothing
              If Short.TryParse(sender.ToString, value) Then
                vReturn = value
              Else
                vReturn = defaultValue
              End If
            Else
              vReturn = sender
            End If
          End If

        Case GetType(Integer), GetType(Global.System.Nullable(Of Integer))
          If IsNothing(sender) Then
            vReturn = Nothing
          Else
            If Not sender.GetType Is type Then
              Dim value As Integer = Nothing
              If Integer.TryParse(sender.ToString, value) Then
                vReturn = value
              Else
                vReturn = defaultValue
              End If
            Else
              vReturn = sender
            End If
          End If

        Case GetType(Long), GetType(Global.System.Nullable(Of Long))
          If IsNothing(sender) Then
            vReturn = Nothing
          Else
            If Not sender.GetType Is type Then
              Dim value As Long = Nothing
              If Long.TryParse(sender.ToString, value) Then
                vReturn = value
              Else
                vReturn = defaultValue
              End If
            Else
              vReturn = sender
            End If
          End If

        Case GetType(Decimal), GetType(Global.System.Nullable(Of Decimal))
          If IsNothing(sender) Then
            vReturn = Nothing
          Else
            If Not sender.GetType Is type Then
              Dim value As Decimal = Nothing
              If Decimal.TryParse(sender.ToString, value) Then
                vReturn = value
              Else
                vReturn = defaultValue
              End If
            Else
              vReturn = sender
            End If
          End If

        Case GetType(Double), GetType(Global.System.Nullable(Of Double))
          If IsNothing(sender) Then
            vReturn = Nothing
          Else
            If Not sender.GetType Is type Then
              Dim value As Double = Nothing
              If Double.TryParse(sender.ToString, value) Then
                vReturn = value
              Else
                vReturn = defaultValue
              End If
            Else
              vReturn = sender
            End If
          End If

        Case GetType(Single), GetType(Global.System.Nullable(Of Single))
          If IsNothing(sender) Then
            vReturn = Nothing
          Else
            If Not sender.GetType Is type Then
              Dim value As Single = Nothing
              If Single.TryParse(sender.ToString, value) Then
                vReturn = value
              Else
                vReturn = defaultValue
              End If
            Else
              vReturn = sender
            End If
          End If

        Case GetType(Boolean), GetType(Global.System.Nullable(Of Boolean))
          If IsNothing(sender) Then
            vReturn = Nothing
          Else
            If Not sender.GetType Is type Then
              Dim value As Boolean = Nothing
              If Boolean.TryParse(sender.ToString, value) Then
                vReturn = value
              Else
                vReturn = defaultValue
              End If
            Else
              vReturn = sender
            End If
          End If

        Case GetType(String)
          If IsNothing(sender) Then
            vReturn = Nothing
          ElseIf Not sender.GetType Is type Then
            vReturn = sender.ToString
          Else
            vReturn = sender
          End If

        Case Else
          Return CType(sender, T)
      End Select

    Catch ex As Exception
      returnMsg = ex.Message
      vReturn = defaultValue
    End Try

    Try
      Return CType(vReturn, T)
    Catch ex As Exception
      Return defaultValue
    End Try
  End Function
  ''' <summary>
  ''' Attempts to convert the object to the specified <paramref name="targetType"/>.
  ''' </summary>
  ''' <param name="sender">The object to convert.</param>
  ''' <param name="targetType">The target type.</param>
  ''' <param name="defaultValue">The default value to use if conversion fails (must be of type <paramref name="targetType"/>).</param>
  ''' <param name="returnMsg">Outputs error or informational messages.</param>
  ''' <returns>The converted object with type <paramref name="targetType"/>, or the default value on failure.</returns>
  <System.Runtime.CompilerServices.Extension>
  Public Function TryParseTo(sender As Object, targetType As System.Type, Optional defaultValue As Object = Nothing, Optional ByRef returnMsg As String = "") As Object
    If IsNothing(targetType) Then Return sender
    Dim vReturn As Object = Nothing
    Try
      Select Case targetType
        Case GetType(Date), GetType(Global.System.Nullable(Of Date))
          If IsNothing(sender) Then
            vReturn = Nothing
          Else
            If Not sender.GetType() Is targetType Then
              Dim date1 As Date = Date.MinValue
              Dim listOfCultures = New List(Of String)()
              listOfCultures.Add("de-DE")
              listOfCultures.Add("en-EN")
              listOfCultures.AddRange(CultureInfo.GetCultures(CultureTypes.AllCultures).Select(Function(c) c.Name))
              Dim provider As IFormatProvider = Nothing
              Dim styles As DateTimeStyles = DateTimeStyles.None

              vReturn = defaultValue 'Set default value
              For Each culture As String In listOfCultures
                provider = New CultureInfo(culture)
                If Date.TryParse(sender.ToString, provider, styles, date1) Then
                  vReturn = date1
                  Exit For
                End If
              Next
            Else
              vReturn = sender
            End If
          End If

        Case GetType(Guid), GetType(Global.System.Nullable(Of Guid))
          If IsNothing(sender) Then
            vReturn = Nothing
          Else
            If Not sender.GetType() Is targetType Then
              Dim guid1 As Guid = Guid.Empty
              If Guid.TryParse(sender.ToString, guid1) Then
                vReturn = guid1
              Else
                vReturn = defaultValue
              End If
            Else
              vReturn = sender
            End If
          End If

        Case GetType(Short), GetType(Global.System.Nullable(Of Short))
          If IsNothing(sender) Then
            vReturn = Nothing
          Else
            If Not sender.GetType Is targetType Then
              Dim value As Short = Nothing
              If Short.TryParse(sender.ToString, value) Then
                vReturn = value
              Else
                vReturn = defaultValue
              End If
            Else
              vReturn = sender
            End If
          End If

        Case GetType(Integer), GetType(Global.System.Nullable(Of Integer))
          If IsNothing(sender) Then
            vReturn = Nothing
          Else
            If Not sender.GetType Is targetType Then
              Dim value As Integer = Nothing
              If Integer.TryParse(sender.ToString, value) Then
                vReturn = value
              Else
                vReturn = defaultValue
              End If
            Else
              vReturn = sender
            End If
          End If

        Case GetType(Long), GetType(Global.System.Nullable(Of Long))
          If IsNothing(sender) Then
            vReturn = Nothing
          Else
            If Not sender.GetType Is targetType Then
              Dim value As Long = Nothing
              If Long.TryParse(sender.ToString, value) Then
                vReturn = value
              Else
                vReturn = defaultValue
              End If
            Else
              vReturn = sender
            End If
          End If

        Case GetType(Decimal), GetType(Global.System.Nullable(Of Decimal))
          If IsNothing(sender) Then
            vReturn = Nothing
          Else
            If Not sender.GetType Is targetType Then
              Dim value As Decimal = Nothing
              If Decimal.TryParse(sender.ToString, value) Then
                vReturn = value
              Else
                vReturn = defaultValue
              End If
            Else
              vReturn = sender
            End If
          End If

        Case GetType(Double), GetType(Global.System.Nullable(Of Double))
          If IsNothing(sender) Then
            vReturn = Nothing
          Else
            If Not sender.GetType Is targetType Then
              Dim value As Double = Nothing
              If Double.TryParse(sender.ToString, value) Then
                vReturn = value
              Else
                vReturn = defaultValue
              End If
            Else
              vReturn = sender
            End If
          End If

        Case GetType(Single), GetType(Global.System.Nullable(Of Single))
          If IsNothing(sender) Then
            vReturn = Nothing
          Else
            If Not sender.GetType Is targetType Then
              Dim value As Single = Nothing
              If Single.TryParse(sender.ToString, value) Then
                vReturn = value
              Else
                vReturn = defaultValue
              End If
            Else
              vReturn = sender
            End If
          End If

        Case GetType(Boolean), GetType(Global.System.Nullable(Of Boolean))
          If IsNothing(sender) Then
            vReturn = Nothing
          Else
            If Not sender.GetType Is targetType Then
              Dim value As Boolean = Nothing
              If Boolean.TryParse(sender.ToString, value) Then
                vReturn = value
              Else
                vReturn = defaultValue
              End If
            Else
              vReturn = sender
            End If
          End If

        Case GetType(String)
          If IsNothing(sender) Then
            vReturn = Nothing
          ElseIf Not sender.GetType Is targetType Then
            vReturn = sender.ToString
          Else
            vReturn = sender
          End If

        Case Else
          returnMsg = "Unhandled Type '" & targetType.Name & "'!"
          vReturn = defaultValue
      End Select

    Catch ex As Exception
      returnMsg = ex.Message
      vReturn = defaultValue
    End Try

    Return vReturn
  End Function
  ''' <summary>
  ''' Saves the object to a file in binary format using a <see cref="BinaryFormatter"/>.
  ''' </summary>
  ''' <param name="sender">The object to serialize and save.</param>
  ''' <param name="path">The target file path.</param>
  ''' <param name="returnMsg">Outputs error or informational messages.</param>
  ''' <returns>A <see cref="FileInfo"/> instance representing the saved file, or Nothing if an error occurs.</returns>
  ''' <remarks>
  ''' Example usage:
  ''' <code>
  ''' Dim myObj As New MyCustomClass()
  ''' Dim fileInfo As FileInfo = myObj.SaveBinary("C:\Data\mydata.bin")
  ''' </code>
  ''' </remarks>
  <System.Runtime.CompilerServices.Extension>
  Public Function SaveBinary(sender As Object, path As String, Optional ByRef returnMsg As String = "") As FileInfo
    Dim vReturn As FileInfo = Nothing

    Dim originalFile As IO.FileInfo = Nothing
    Dim mStream As IO.MemoryStream = Nothing
    Dim bFormatter As BinaryFormatter = Nothing

    Try
      originalFile = New FileInfo(path)

      mStream = New MemoryStream()
      bFormatter = New BinaryFormatter()
      bFormatter.Serialize(mStream, sender)

      vReturn = mStream.ToByte.SaveAsFile(originalFile.FullName, True, returnMsg)
      If Not IsNothing(vReturn) Then vReturn.Refresh()

    Catch ex As Exception
      returnMsg = ex.Message
      vReturn = Nothing
    Finally
      If Not IsNothing(bFormatter) Then
        bFormatter = Nothing
      End If

      If Not IsNothing(mStream) Then
        mStream.Close()
        mStream.Dispose()
        mStream = Nothing
      End If
    End Try

    Return vReturn
  End Function
  ''' <summary>
  ''' Reads and deserializes an object from a binary file using a <see cref="BinaryFormatter"/>.
  ''' </summary>
  ''' <typeparam name="T">The expected type of the deserialized object.</typeparam>
  ''' <param name="sender">The <see cref="FileInfo"/> representing the file to read.</param>
  ''' <param name="returnMsg">Outputs error or informational messages.</param>
  ''' <returns>The deserialized object of type <typeparamref name="T"/>.</returns>
  ''' <remarks>
  ''' Example usage:
  ''' <code>
  ''' Dim fileInfo As New FileInfo("C:\Data\mydata.bin")
  ''' Dim obj = fileInfo.ReadBinary(Of MyCustomClass)()
  ''' </code>
  ''' </remarks>
  <System.Runtime.CompilerServices.Extension>
  Public Function ReadBinary(Of T)(sender As FileInfo, Optional ByRef returnMsg As String = "") As T
    Dim vReturn As T = Nothing
    Dim errInner As String = String.Empty

    Dim retryCnt As Int16 = 0
    Dim bytes As Byte() = Nothing
    Dim original As IO.MemoryStream = Nothing
    Dim bFormatter As BinaryFormatter = Nothing

    While True
      Try
        If sender.Exists Then
          original = sender.ToMemoryStream
          bFormatter = New BinaryFormatter()
          vReturn = bFormatter.Deserialize(original)
          bFormatter = Nothing
        Else
          returnMsg = "File '" & sender.FullName & "' not found!"
        End If
        Exit While

      Catch ex As ArgumentNullException
        returnMsg = ex.Message
        Exit While
      Catch ex As NullReferenceException
        returnMsg = ex.Message
        Exit While
      Catch ex As SerializationException
        returnMsg = ex.Message
        Exit While
      Catch ex As InvalidCastException
        returnMsg = ex.Message
        Exit While
      Catch ex As Exception
        If retryCnt <= 5 Then
          retryCnt += 1
        Else
          returnMsg = ex.Message
          Exit While
        End If
      Finally
        If Not IsNothing(bytes) Then
          If bytes.Length > 0 Then Array.Clear(bytes, 0, bytes.Length)
          bytes = Nothing
        End If

        If Not IsNothing(original) Then
          original.Close()
          original.Dispose()
          original = Nothing
        End If

        If Not IsNothing(bFormatter) Then
          bFormatter = Nothing
        End If
      End Try
    End While

    Return vReturn
  End Function
  ''' <summary>
  ''' Formats the object's value into a string based on the specified format style.
  ''' </summary>
  ''' <param name="sender">The object to format.</param>
  ''' <param name="formatStyle">A valid format string (e.g., "0.00" for numbers or "dd.MM.yyyy" for dates).</param>
  ''' <returns>The formatted string.</returns>
  <System.Runtime.CompilerServices.Extension>
  Public Function FormatValue(sender As Object, formatStyle As String) As String
    Return Format(sender, formatStyle)
  End Function
  ''' <summary>
  ''' Converts the object to a <see cref="DataSet"/> by mapping its properties to columns in a single <see cref="DataTable"/>.
  ''' </summary>
  ''' <param name="sender">The object to convert.</param>
  ''' <param name="dataSetName">The name of the resulting DataSet.</param>
  ''' <param name="dataTableName">The name of the DataTable inside the DataSet.</param>
  ''' <param name="handleCDataValues">If True, string values containing special XML characters will be wrapped in CData.</param>
  ''' <param name="returnMsg">Outputs error or informational messages.</param>
  ''' <returns>A <see cref="DataSet"/> containing the object's data, or Nothing if an error occurs.</returns>
  <Extension()>
  Public Function ToDataSet(
      sender As Object,
      Optional dataSetName As String = "dsObjectItem",
      Optional dataTableName As String = "dtObjectItem",
      Optional handleCDataValues As Boolean = False,
      Optional ByRef returnMsg As String = "") As DataSet
    Dim vReturn As DataSet = Nothing

    Dim dsOriginal As DataSet = New DataSet(dataSetName)
    Dim dtOriginal As DataTable = New DataTable(dataTableName)

    Try
      Dim newRow As DataRow = dtOriginal.NewRow
      Dim properties As IList(Of PropertyInfo) = GetProperties(sender.GetType)

      For Each property_ In properties.Where(Function(pi2) pi2.PropertyType Is GetType(String) OrElse
                                                           pi2.PropertyType Is GetType(Integer) OrElse
                                                           pi2.PropertyType Is GetType(Int16) OrElse
                                                           pi2.PropertyType Is GetType(Int64) OrElse
                                                           pi2.PropertyType Is GetType(Decimal) OrElse
                                                           pi2.PropertyType Is GetType(Single) OrElse
                                                           pi2.PropertyType Is GetType(Double) OrElse
                                                           pi2.PropertyType Is GetType(Date) OrElse
                                                           pi2.PropertyType Is GetType(Boolean)).Select(Function(pi2) pi2)
        If Not dtOriginal.Columns.Contains(property_.Name) Then
          Try
            If property_.GetIndexParameters.Length = 0 AndAlso property_.Name.ToLower <> "todatastring" Then
              dtOriginal.Columns.Add(property_.Name, property_.PropertyType)
              newRow(property_.Name) = property_.GetValue(sender, Nothing)
              If handleCDataValues Then
                If CStr(newRow(property_.Name)).Contains(">") OrElse CStr(newRow(property_.Name)).Contains("<") OrElse CStr(newRow(property_.Name)).Contains("&") Then
                  newRow(property_.Name) = "<![CDATA[" & CStr(newRow(property_.Name)) & "]]>"
                End If
              End If
            End If
          Catch ex As Exception
          End Try
        End If
      Next

      dtOriginal.Rows.Add(newRow)
      dtOriginal.AcceptChanges()
      dsOriginal.Merge(dtOriginal)

      vReturn = dsOriginal.Copy

    Catch ex As Exception
      returnMsg = ex.Message
      vReturn = Nothing
    Finally
      If Not IsNothing(dtOriginal) Then
        dtOriginal.Clear()
        dtOriginal.Dispose()
        dtOriginal = Nothing
      End If

      If Not IsNothing(dsOriginal) Then
        dsOriginal.Clear()
        dsOriginal.Dispose()
        dsOriginal = Nothing
      End If
    End Try

    Return vReturn
  End Function
  ''' <summary>
  ''' Converts a collection of objects to a <see cref="DataSet"/> by merging individual object data.
  ''' </summary>
  ''' <param name="sender">The collection of objects.</param>
  ''' <param name="dataSetName">The name of the resulting DataSet.</param>
  ''' <param name="dataTableName">The name of the DataTable inside the DataSet.</param>
  ''' <param name="handleCDataValues">If True, string values containing special XML characters will be wrapped in CData.</param>
  ''' <param name="returnMsg">Outputs error or informational messages.</param>
  ''' <returns>A <see cref="DataSet"/> containing data from all objects, or Nothing if an error occurs.</returns>
  <Extension()>
  Public Function ToDataSetMultiple(
    sender As IEnumerable(Of Object),
    Optional dataSetName As String = "dsObjectItems",
    Optional dataTableName As String = "dtObjectItems",
    Optional handleCDataValues As Boolean = False,
    Optional ByRef returnMsg As String = "") As DataSet
    Dim vReturn As DataSet = Nothing

    Dim original As DataSet = New DataSet(dataSetName)

    Try
      For Each obj In sender.ToList
        original.Merge(ToDataSet(obj, dataSetName, dataTableName, handleCDataValues, ""))
      Next

      vReturn = original.Copy

    Catch ex As Exception
      returnMsg = ex.Message
      vReturn = Nothing
    Finally
      If Not IsNothing(original) Then
        original.Clear()
        original.Dispose()
        original = Nothing
      End If
    End Try

    Return vReturn
  End Function
  ''' <summary>
  ''' Converts a <see cref="List(Of Object)"/> to a <see cref="DataSet"/> by merging individual object data.
  ''' </summary>
  ''' <param name="sender">The list of objects.</param>
  ''' <param name="dataSetName">The name of the resulting DataSet.</param>
  ''' <param name="dataTableName">The name of the DataTable inside the DataSet.</param>
  ''' <param name="handleCDataValues">If True, string values containing special XML characters will be wrapped in CData.</param>
  ''' <param name="returnMsg">Outputs error or informational messages.</param>
  ''' <returns>A <see cref="DataSet"/> containing data from all objects, or Nothing if an error occurs.</returns>
  <Extension()>
  Public Function ToDataSetMultipleByList(
      sender As List(Of Object),
      Optional dataSetName As String = "dsObjectItems",
      Optional dataTableName As String = "dtObjectItems",
      Optional handleCDataValues As Boolean = False,
      Optional ByRef returnMsg As String = "") As DataSet
    Return ToDataSetMultiple(sender, dataSetName, dataTableName, handleCDataValues, returnMsg)
  End Function
  ''' <summary>
  ''' Serializes the object to a JSON string using Newtonsoft.Json.
  ''' </summary>
  ''' <param name="sender">The object to serialize.</param>
  ''' <returns>The JSON representation of the object.</returns>
  <Extension()>
  Public Function ToJSON(sender As Object) As String
    If IsNothing(sender) Then Return ""
    Return JsonConvert.SerializeObject(sender)
  End Function
  ''' <summary>
  ''' Converts the object to an <see cref="XElement"/> by mapping its properties to XML elements.
  ''' </summary>
  ''' <param name="sender">The object to convert.</param>
  ''' <param name="name">The root element name.</param>
  ''' <param name="includeComplexProperties">If True, properties that are complex types (arrays, collections) are also mapped.</param>
  ''' <param name="returnMsg">Outputs error or informational messages.</param>
  ''' <returns>An <see cref="XElement"/> representing the object's properties as XML, or Nothing if an error occurs.</returns>
  <Extension()>
  Public Function ToXElement(sender As Object, name As String, Optional includeComplexProperties As Boolean = True, Optional ByRef returnMsg As String = "") As XElement
    returnMsg = String.Empty

    Dim vReturn As XElement = Nothing
    Dim xRoot As XElement = Nothing
    Dim xElement As XElement = Nothing

    Dim errTmp As String = String.Empty

    Try
      If Not IsNothing(sender) Then
        xRoot = New XElement(name)

        Dim properties = GetProperties(sender.GetType)

        Dim val As Object = Nothing
        For Each property_ In properties.Where(Function(pi2) pi2.PropertyType Is GetType(String) OrElse
                                                             pi2.PropertyType Is GetType(Integer) OrElse
                                                             pi2.PropertyType Is GetType(Int16) OrElse
                                                             pi2.PropertyType Is GetType(Int64) OrElse
                                                             pi2.PropertyType Is GetType(Decimal) OrElse
                                                             pi2.PropertyType Is GetType(Single) OrElse
                                                             pi2.PropertyType Is GetType(Double) OrElse
                                                             pi2.PropertyType Is GetType(Date) OrElse
                                                             pi2.PropertyType Is GetType(Boolean)).Select(Function(pi2) pi2)
          Try
            If property_.GetIndexParameters.Length = 0 AndAlso property_.CanRead AndAlso property_.Name.ToLower <> "todatastring" Then
              val = property_.GetValue(sender, Nothing)
              If Not IsNothing(val) Then
                If CStr(val).Contains(">") OrElse CStr(val).Contains("<") OrElse CStr(val).Contains("&") Then
                  xRoot.Add(New XElement(property_.Name, New XCData(CStr(val))))
                Else
                  xRoot.Add(New XElement(property_.Name, val))
                End If
              Else
                xRoot.Add(New XElement(property_.Name))
              End If
            End If
          Catch ex As Exception
            returnMsg &= property_.Name & " => " & ex.Message & vbNewLine
          End Try
        Next


        If includeComplexProperties Then
          For Each property_ In properties.Where(Function(pi2) pi2.PropertyType IsNot GetType(String) _
                                                AndAlso pi2.PropertyType IsNot GetType(Integer) _
                                                AndAlso pi2.PropertyType IsNot GetType(Int16) _
                                                AndAlso pi2.PropertyType IsNot GetType(Int64) _
                                                AndAlso pi2.PropertyType IsNot GetType(Decimal) _
                                                AndAlso pi2.PropertyType IsNot GetType(Single) _
                                                AndAlso pi2.PropertyType IsNot GetType(Double) _
                                                AndAlso pi2.PropertyType IsNot GetType(Date) _
                                                AndAlso pi2.PropertyType IsNot GetType(Boolean) _
                                                AndAlso pi2.Name.Equals("objecttype", StringComparison.OrdinalIgnoreCase) = False _
                                                AndAlso pi2.Name.Equals("objecttypeitem", StringComparison.OrdinalIgnoreCase) = False _
                                                AndAlso pi2.PropertyType IsNot GetType(System.Drawing.Bitmap) _
                                                AndAlso pi2.PropertyType IsNot GetType(System.Drawing.Image) _
                                                AndAlso pi2.PropertyType IsNot GetType(System.Drawing.Icon) _
                                                AndAlso pi2.PropertyType IsNot GetType(Byte) _
                                                AndAlso pi2.PropertyType IsNot GetType(Byte())).Select(Function(pi2) pi2)
            Try
              If property_.GetIndexParameters.Length = 0 AndAlso property_.CanRead Then
                errTmp = String.Empty

                If GetType(Collections.IList).IsAssignableFrom(property_.PropertyType) AndAlso property_.PropertyType.IsGenericType Then
                  Dim xCollection As Collections.IList = property_.GetValue(sender, Nothing)
                  If Not IsNothing(xCollection) Then
                    Dim xList As New XElement(property_.Name)
                    xRoot.Add(xList)
                    For Each lstItem In xCollection
                      xElement = Nothing
                      val = lstItem

                      If Not IsNothing(val) Then
                        xElement = ToXElement(val, property_.Name, includeComplexProperties, errTmp)
                      End If

                      If IsNothing(xElement) Then xElement = New XElement(property_.Name & "Item", errTmp)
                      If Not IsNothing(xElement) Then xList.Add(xElement)
                    Next
                  End If
                Else
                  xElement = Nothing
                  val = property_.GetValue(sender, Nothing)

                  If Not IsNothing(val) AndAlso (val.GetType.IsPrimitive OrElse TypeOf val Is Guid OrElse TypeOf val Is Date OrElse TypeOf val Is Decimal) Then
                    xElement = New XElement(property_.Name, val)
                  ElseIf Not IsNothing(val) Then
                    xElement = ToXElement(val, property_.Name, includeComplexProperties, errTmp)
                  End If

                  If IsNothing(xElement) Then xElement = New XElement(property_.Name, errTmp)
                  If Not IsNothing(xElement) Then xRoot.Add(xElement)
                End If
              End If

            Catch ex As Exception
              returnMsg &= property_.Name & " => " & ex.Message & vbNewLine
            End Try
          Next
        End If
      End If

      vReturn = xRoot

    Catch ex As Exception
      returnMsg = ex.Message
      vReturn = Nothing
    End Try

    Return vReturn
  End Function
  ''' <summary>
  ''' Joins a list of objects into a single string, using the specified splitter.
  ''' </summary>
  ''' <param name="sender">The list of objects.</param>
  ''' <param name="splitter">The delimiter to use (default is ";").</param>
  ''' <returns>A string containing all objects joined with the splitter.</returns>
  <Extension()>
  Public Function ToSplitString(sender As List(Of Object), Optional splitter As String = ";") As String
    Dim vReturn As String

    Dim valBuilder As New StringBuilder()

    Try
      For Each val As Object In sender
        Try
          valBuilder.Append(val.ToString & splitter)
        Catch ex As Exception
        End Try
      Next

      vReturn = valBuilder.ToString

    Catch ex As Exception
      vReturn = ex.Message
    Finally
      If Not IsNothing(valBuilder) Then
        valBuilder.Clear()
        valBuilder = Nothing
      End If
    End Try

    Return vReturn
  End Function
  ''' <summary>
  ''' Converts the object to a valid <see cref="Guid"/> or returns the provided default if conversion fails.
  ''' </summary>
  ''' <param name="sender">The object to convert.</param>
  ''' <param name="defaultValue">The default Guid value if conversion fails.</param>
  ''' <returns>A valid <see cref="Guid"/> or the default value.</returns>
  <Extension()>
  Public Function ToGuid(sender As Object, Optional defaultValue As Guid = Nothing) As Guid
    If IsNothing(sender) Then
      Return Guid.Empty
    ElseIf sender.GetType() Is GetType(Guid) Then
      Return CType(sender, Guid)
    Else
      Dim guid1 As Guid = Guid.Empty
      If ToGuidTry(sender, guid1) AndAlso Guid.TryParse(sender.ToString, guid1) Then
        Return guid1
      Else
        Return defaultValue
      End If
    End If
  End Function
  ''' <summary>
  ''' Tries to convert the object to a <see cref="Guid"/>.
  ''' </summary>
  ''' <param name="sender">The object to convert.</param>
  ''' <param name="value">Working value for the parsed Guid (passed by value).</param>
  ''' <returns>True if conversion succeeded; otherwise, False.</returns>
  <Extension()>
  Public Function ToGuidTry(sender As Object, Optional value As Guid = Nothing) As Boolean
    If IsNothing(sender) Then
      value = Guid.Empty
      Return False
    ElseIf sender.GetType() Is GetType(Guid) Then
      value = CType(sender, Guid)
      Return True
    Else
      value = Guid.Empty
      Try
        Return Guid.TryParse(CType(sender, String), value)
      Catch ex As Exception
        Try
          Return Guid.TryParse(sender.ToString, value)
        Catch ex2 As Exception
          value = Guid.Empty
          Return False
        End Try
      End Try
    End If
  End Function
  ''' <summary>
  ''' Attempts to convert the object to a Boolean.
  ''' </summary>
  ''' <param name="sender">The object to convert.</param>
  ''' <param name="result">Outputs the Boolean result.</param>
  ''' <returns>True if conversion succeeded; otherwise, False.</returns>
  ''' <remarks>
  ''' Recognized true values: "true", "1", "-1", "yes", "on", "ja". False values: "false", "0", "no", "off", "nein".
  ''' </remarks>
  <Extension()>
  Public Function TryToBoolean(sender As Object, ByRef result As Boolean) As Boolean
    If Len(sender) = 0 Then Return False
    Dim val As String = ""
    Try
      val = (CType(sender, String)).ToLower
    Catch ex As Exception
      Try
        val = (sender.ToString()).ToLower
      Catch ex2 As Exception
        Return False
      End Try
    End Try
    If val.Equals("true", StringComparison.OrdinalIgnoreCase) OrElse
       val.Equals("1", StringComparison.OrdinalIgnoreCase) OrElse
       val.Equals("-1", StringComparison.OrdinalIgnoreCase) OrElse
       val.Equals("yes", StringComparison.OrdinalIgnoreCase) OrElse
       val.Equals("on", StringComparison.OrdinalIgnoreCase) OrElse
       val.Equals("ja", StringComparison.OrdinalIgnoreCase) Then
      result = True
      Return True
    ElseIf val.Equals("false", StringComparison.OrdinalIgnoreCase) OrElse
           val.Equals("0", StringComparison.OrdinalIgnoreCase) OrElse
           val.Equals("no", StringComparison.OrdinalIgnoreCase) OrElse
           val.Equals("off", StringComparison.OrdinalIgnoreCase) OrElse
           val.Equals("nein", StringComparison.OrdinalIgnoreCase) Then
      result = False
      Return True
    Else
      Return False
    End If
  End Function
  ''' <summary>
  ''' Converts the object to a Boolean.
  ''' </summary>
  ''' <param name="sender">The object to convert.</param>
  ''' <param name="defaultValue">The default value if conversion fails.</param>
  ''' <returns>The Boolean result; or the default value if conversion fails.</returns>
  ''' <remarks>
  ''' Recognizes various string representations of Boolean values.
  ''' </remarks>
  <Extension()>
  Public Function ToBoolean(sender As Object, Optional defaultValue As Boolean = False) As Boolean
    If Not IsNothing(sender) Then
      Dim val As String = sender.ToString
      If Len(val) = 0 Then Return defaultValue
      sender = val.ToLower
      If val.Equals("true", StringComparison.OrdinalIgnoreCase) OrElse
         val.Equals("1", StringComparison.OrdinalIgnoreCase) OrElse
         val.Equals("-1", StringComparison.OrdinalIgnoreCase) OrElse
         val.Equals("yes", StringComparison.OrdinalIgnoreCase) OrElse
         val.Equals("on", StringComparison.OrdinalIgnoreCase) OrElse
         val.Equals("ja", StringComparison.OrdinalIgnoreCase) Then
        Return True
      ElseIf val.Equals("false", StringComparison.OrdinalIgnoreCase) OrElse
             val.Equals("0", StringComparison.OrdinalIgnoreCase) OrElse
             val.Equals("no", StringComparison.OrdinalIgnoreCase) OrElse
             val.Equals("off", StringComparison.OrdinalIgnoreCase) OrElse
             val.Equals("nein", StringComparison.OrdinalIgnoreCase) Then
        Return False
      Else
        Return defaultValue
      End If
    Else
      Return defaultValue
    End If
  End Function
  ''' <summary>
  ''' Returns a list containing the names of all public (non-special) readable properties of the object.
  ''' </summary>
  ''' <param name="sender">The object whose property names are required.</param>
  ''' <returns>A list of property names.</returns>
  ''' <remarks>
  ''' Example usage:
  ''' <code>
  ''' Dim properties As List(Of String) = myObj.GetPropertyValues()
  ''' </code>
  ''' </remarks>
  <System.Runtime.CompilerServices.Extension>
  Public Function GetPropertyValues(sender As Object) As List(Of String)
    Dim vReturn As New List(Of String)

    Dim properties As IList(Of PropertyInfo)
    properties = GetProperties(sender.GetType)

    Dim objTmp As PropertyInfo = Nothing

    Try
      For Each objTmp In properties.OrderBy(Function(p) p.Name)
        Try
          If Not objTmp.IsSpecialName AndAlso objTmp.CanRead Then
            vReturn.Add(objTmp.Name)
          End If
        Catch ex As Exception
        End Try
      Next
    Catch ex As Exception
    End Try

    Return vReturn
  End Function
  ''' <summary>
  ''' Returns the name of a property if found (using a case-insensitive search) in the specified type.
  ''' </summary>
  ''' <param name="senderType">The type to inspect.</param>
  ''' <param name="propertyName">The property name to search for.</param>
  ''' <param name="defaultPropertyNameIfNotFound">Default value to return if the property is not found.</param>
  ''' <param name="returnFound">Outputs whether the property was found.</param>
  ''' <returns>The actual property name if found; otherwise, the default value.</returns>
  ''' <remarks>
  ''' Example usage:
  ''' <code>
  ''' Dim name As String = myObj.GetType.GetPropertyName("id")
  ''' </code>
  ''' </remarks>
  <System.Runtime.CompilerServices.Extension>
  Public Function GetPropertyName(senderType As System.Type, propertyName As String, Optional ByRef defaultPropertyNameIfNotFound As String = "", Optional ByRef returnFound As Boolean = False) As String
    returnFound = False

    Dim properties As IList(Of PropertyInfo)
    properties = GetProperties(senderType)

    Dim property_ As PropertyInfo = Nothing

    Try
      property_ = properties.FirstOrDefault(Function(p) p.Name.Equals(propertyName, StringComparison.OrdinalIgnoreCase))
      If Not IsNothing(property_) Then
        returnFound = True
        Return property_.Name
      Else
        Return defaultPropertyNameIfNotFound
      End If
    Catch ex As Exception
      Return defaultPropertyNameIfNotFound
    Finally
      property_ = Nothing
      properties = Nothing
    End Try
  End Function
  ''' <summary>
  ''' Replaces all property placeholders in the input string (formatted as "$[PropertyName]") with actual property values.
  ''' </summary>
  ''' <param name="sender">The source object.</param>
  ''' <param name="data">The template string containing placeholders.</param>
  ''' <param name="prefix">The prefix to be removed from the placeholder, if present.</param>
  ''' <returns>The string with placeholders replaced by the corresponding property values.</returns>
  ''' <remarks>
  ''' Example usage:
  ''' <code>
  ''' Dim template As String = "Hello, $[firstName]!"
  ''' Dim result As String = myObj.ReplacePropertyVariablesWithValues(template, "Customer")
  ''' </code>
  ''' </remarks>
  <System.Runtime.CompilerServices.Extension>
  Public Function ReplacePropertyVariablesWithValues(sender As Object, data As String, prefix As String) As String
    If Not data.Contains("$[") Then Return data

    Dim val As Object = Nothing
    Dim objName As String = sender.GetType.Name
    Dim lst As List(Of String) = data.ExtractPlaceholders("\$\[", "\]")
    Dim toReplace As String = String.Empty

    For Each var As String In lst
      Try
        If Len(var) >= Len(prefix & ".") + 2 AndAlso var.Substring(2, Len(prefix & ".")).Equals(prefix & ".", StringComparison.OrdinalIgnoreCase) Then
          toReplace = var.Substring(Len("$[" & prefix & "."))
        Else
          toReplace = var.Substring(Len("$["))
        End If
        toReplace = toReplace.Substring(0, Len(toReplace) - 1)

        val = GetPropertyValue(sender, toReplace)

        If Not IsNothing(val) Then
          data = Replace(data, var, val.ToString, 1, -1, CompareMethod.Text)
        End If
      Catch ex As Exception
      End Try
    Next

    Return data
  End Function
  ''' <summary>
  ''' Returns the type of a property with the given name.
  ''' </summary>
  ''' <param name="sender">The object to inspect.</param>
  ''' <param name="propertyName">The property name.</param>
  ''' <returns>The <see cref="System.Type"/> of the property, or Nothing if not found.</returns>
  <System.Runtime.CompilerServices.Extension>
  Public Function GetPropertyType(sender As Object, propertyName As String) As Type
    Return ObjectPropertyHandler.GetPropertyType(sender, propertyName)
  End Function
  ''' <summary>
  ''' Checks whether the object has a property with the specified name.
  ''' </summary>
  ''' <param name="sender">The object.</param>
  ''' <param name="propertyName">The property name.</param>
  ''' <returns>True if the property exists; otherwise, False.</returns>
  <System.Runtime.CompilerServices.Extension>
  Public Function HasProperty(sender As Object, propertyName As String) As Boolean
    If IsNothing(sender) Then Return False
    Return ObjectPropertyHandler.HasProperty(sender, propertyName)
  End Function
  ''' <summary>
  ''' Checks whether the specified type has a property with the specified name.
  ''' </summary>
  ''' <param name="sender">The type.</param>
  ''' <param name="propertyName">The property name.</param>
  ''' <returns>True if the property exists; otherwise, False.</returns>
  <System.Runtime.CompilerServices.Extension>
  Public Function HasProperty(sender As Type, propertyName As String) As Boolean
    If IsNothing(sender) Then Return False
    Return ObjectPropertyHandler.HasProperty(sender, propertyName)
  End Function
  ''' <summary>
  ''' Retrieves a property value as a list of items of type <typeparamref name="T"/>.
  ''' </summary>
  ''' <typeparam name="T">The list item type.</typeparam>
  ''' <param name="sender">The object.</param>
  ''' <param name="propertyName">The property name.</param>
  ''' <param name="defaultValue">The default list if the property is Nothing.</param>
  ''' <returns>The property value as a List of T.</returns>
  <System.Runtime.CompilerServices.Extension>
  Public Function GetPropertyList(Of T)(sender As Object, propertyName As String, defaultValue As List(Of T)) As List(Of T)
    If IsNothing(sender) Then Return defaultValue
    Return ObjectPropertyHandler.GetPropertyList(Of T)(sender, propertyName, defaultValue)
  End Function
  ''' <summary>
  ''' Retrieves a property value as a list of objects.
  ''' </summary>
  ''' <param name="sender">The object.</param>
  ''' <param name="propertyName">The property name.</param>
  ''' <param name="defaultValue">The default list if the property is Nothing.</param>
  ''' <returns>The property value as a List of Object.</returns>
  <System.Runtime.CompilerServices.Extension>
  Public Function GetPropertyList(sender As Object, propertyName As String, defaultValue As List(Of Object)) As List(Of Object)
    If IsNothing(sender) Then Return defaultValue
    Return ObjectPropertyHandler.GetPropertyList(sender, propertyName, defaultValue)
  End Function
  ''' <summary>
  ''' Retrieves the value of a property from the specified object.
  ''' </summary>
  ''' <typeparam name="T">The type of the value to return.</typeparam>
  ''' <param name="sender">The object containing the property.</param>
  ''' <param name="propertyName">The name of the property to retrieve.</param>
  ''' <param name="defaultValue">The default value to return if the property doesn't exist or has a Nothing value.</param>
  ''' <returns>The property value as type T, or the default value if retrieval fails.</returns>
  ''' <remarks>
  ''' Example usage:
  ''' <code>
  ''' Dim name As String = myObj.GetPropertyValue(Of String)("name", "Unknown")
  ''' </code>
  ''' </remarks>
  <System.Runtime.CompilerServices.Extension>
  Public Function GetPropertyValue(Of T)(sender As Object, propertyName As String, defaultValue As T) As T
    If IsNothing(sender) Then Return defaultValue
    Return ObjectPropertyHandler.GetPropertyObject(Of T)(sender, propertyName, defaultValue)
  End Function
  ''' <summary>
  ''' Retrieves a String property value from the object.
  ''' </summary>
  ''' <param name="sender">The object containing the property.</param>
  ''' <param name="propertyName">The name of the property.</param>
  ''' <param name="defaultValue">The default value to return if retrieval fails.</param>
  ''' <returns>The property value as String, or the default value if retrieval fails.</returns>
  ''' <remarks>
  ''' Example usage:
  ''' <code>
  ''' Dim email As String = myObj.GetPropertyValue("email", "noemail@example.com")
  ''' </code>
  ''' </remarks>
  <System.Runtime.CompilerServices.Extension>
  Public Function GetPropertyValue(sender As Object, propertyName As String, defaultValue As String) As String
    If IsNothing(sender) Then Return defaultValue
    Return ObjectPropertyHandler.GetPropertyValue(sender, propertyName, defaultValue)
  End Function
  ''' <summary>
  ''' Retrieves an Integer property value from the object.
  ''' </summary>
  ''' <param name="sender">The object containing the property.</param>
  ''' <param name="propertyName">The name of the property.</param>
  ''' <param name="defaultValue">The default value to return if retrieval fails.</param>
  ''' <returns>The property value as Integer, or the default value if retrieval fails.</returns>
  ''' <remarks>
  ''' Example usage:
  ''' <code>
  ''' Dim age As Integer = myObj.GetPropertyValue("age", 0)
  ''' </code>
  ''' </remarks>
  <System.Runtime.CompilerServices.Extension>
  Public Function GetPropertyValue(sender As Object, propertyName As String, defaultValue As Integer) As Integer
    If IsNothing(sender) Then Return defaultValue
    Return ObjectPropertyHandler.GetPropertyValue(sender, propertyName, defaultValue)
  End Function
  ''' <summary>
  ''' Retrieves a Short property value from the object.
  ''' </summary>
  ''' <param name="sender">The object containing the property.</param>
  ''' <param name="propertyName">The name of the property.</param>
  ''' <param name="defaultValue">The default value to return if retrieval fails.</param>
  ''' <returns>The property value as Short, or the default value if retrieval fails.</returns>
  ''' <remarks>
  ''' Example usage:
  ''' <code>
  ''' Dim code As Short = myObj.GetPropertyValue("code", CShort(0))
  ''' </code>
  ''' </remarks>
  <System.Runtime.CompilerServices.Extension>
  Public Function GetPropertyValue(sender As Object, propertyName As String, defaultValue As Short) As Short
    If IsNothing(sender) Then Return defaultValue
    Return ObjectPropertyHandler.GetPropertyValue(sender, propertyName, defaultValue)
  End Function
  ''' <summary>
  ''' Retrieves a Decimal property value from the object.
  ''' </summary>
  ''' <param name="sender">The object containing the property.</param>
  ''' <param name="propertyName">The name of the property.</param>
  ''' <param name="defaultValue">The default value to return if retrieval fails.</param>
  ''' <returns>The property value as Decimal, or the default value if retrieval fails.</returns>
  ''' <remarks>
  ''' Example usage:
  ''' <code>
  ''' Dim price As Decimal = myObj.GetPropertyValue("price", 0D)
  ''' </code>
  ''' </remarks>
  <System.Runtime.CompilerServices.Extension>
  Public Function GetPropertyValue(sender As Object, propertyName As String, defaultValue As Decimal) As Decimal
    If IsNothing(sender) Then Return defaultValue
    Return ObjectPropertyHandler.GetPropertyValue(sender, propertyName, defaultValue)
  End Function
  ''' <summary>
  ''' Retrieves a DateTime property value from the object.
  ''' </summary>
  ''' <param name="sender">The object containing the property.</param>
  ''' <param name="propertyName">The name of the property.</param>
  ''' <param name="defaultValue">The default value to return if retrieval fails.</param>
  ''' <returns>The property value as DateTime, or the default value if retrieval fails.</returns>
  ''' <remarks>
  ''' Example usage:
  ''' <code>
  ''' Dim createdAt As DateTime = myObj.GetPropertyValue("createdAt", DateTime.Now)
  ''' </code>
  ''' </remarks>
  <System.Runtime.CompilerServices.Extension>
  Public Function GetPropertyValue(sender As Object, propertyName As String, defaultValue As Date) As Date
    If IsNothing(sender) Then Return defaultValue
    Return ObjectPropertyHandler.GetPropertyValue(sender, propertyName, defaultValue)
  End Function
  ''' <summary>
  ''' Retrieves a Boolean property value from the object.
  ''' </summary>
  ''' <param name="sender">The object containing the property.</param>
  ''' <param name="propertyName">The name of the property.</param>
  ''' <param name="defaultValue">The default value to return if retrieval fails.</param>
  ''' <returns>The property value as Boolean, or the default value if retrieval fails.</returns>
  ''' <remarks>
  ''' Example usage:
  ''' <code>
  ''' Dim isActive As Boolean = myObj.GetPropertyValue("isActive", False)
  ''' </code>
  ''' </remarks>
  <System.Runtime.CompilerServices.Extension>
  Public Function GetPropertyValue(sender As Object, propertyName As String, defaultValue As Boolean) As Boolean
    If IsNothing(sender) Then Return defaultValue
    Return ObjectPropertyHandler.GetPropertyValue(sender, propertyName, defaultValue)
  End Function
  ''' <summary>
  ''' Retrieves a byte array property value from the object.
  ''' </summary>
  ''' <param name="sender">The object containing the property.</param>
  ''' <param name="propertyName">The name of the property.</param>
  ''' <param name="defaultValue">The default value to return if retrieval fails.</param>
  ''' <returns>The property value as Byte(), or the default value if retrieval fails.</returns>
  ''' <remarks>
  ''' Example usage:
  ''' <code>
  ''' Dim imageData() As Byte = myObj.GetPropertyValue("image", New Byte() {})
  ''' </code>
  ''' </remarks>
  <System.Runtime.CompilerServices.Extension>
  Public Function GetPropertyValue(sender As Object, propertyName As String, defaultValue As Byte()) As Byte()
    If IsNothing(sender) Then Return defaultValue
    Return DirectCast(ObjectPropertyHandler.GetPropertyValue(sender, propertyName, CObj(defaultValue)), Byte())
  End Function
  ''' <summary>
  ''' Retrieves a property value from the object, using the default value if required.
  ''' </summary>
  ''' <param name="sender">The object containing the property.</param>
  ''' <param name="propertyName">The name of the property.</param>
  ''' <param name="defaultValue">The default value to return if retrieval fails (default is Nothing).</param>
  ''' <returns>The property value, or the default value if retrieval fails.</returns>
  ''' <remarks>
  ''' Example usage:
  ''' <code>
  ''' Dim info As Object = myObj.GetPropertyValue("info")
  ''' </code>
  ''' </remarks>
  <System.Runtime.CompilerServices.Extension>
  Public Function GetPropertyValue(sender As Object, propertyName As String, Optional defaultValue As Object = Nothing) As Object
    If IsNothing(sender) Then Return defaultValue
    Return ObjectPropertyHandler.GetPropertyValue(sender, propertyName, defaultValue)
  End Function
  ''' <summary>
  ''' Retrieves the object value of a property. (Alias for <see cref="GetPropertyValue"/>)
  ''' </summary>
  ''' <param name="sender">The object containing the property.</param>
  ''' <param name="propertyName">The name of the property.</param>
  ''' <param name="defaultValue">The default value to return if retrieval fails (default is Nothing).</param>
  ''' <returns>The property value, or the default value if retrieval fails.</returns>
  ''' <remarks>
  ''' Example usage:
  ''' <code>
  ''' Dim customObject As Object = myObj.GetPropertyObject("customProperty")
  ''' </code>
  ''' </remarks>
  <System.Runtime.CompilerServices.Extension>
  Public Function GetPropertyObject(sender As Object, propertyName As String, Optional defaultValue As Object = Nothing) As Object
    If IsNothing(sender) Then Return defaultValue
    Return ObjectPropertyHandler.GetPropertyValue(sender, propertyName, defaultValue)
  End Function
  ''' <summary>
  ''' Sets the value of a property on the object.
  ''' </summary>
  ''' <param name="sender">The object containing the property.</param>
  ''' <param name="propertyName">The name of the property.</param>
  ''' <param name="value">The value to assign.</param>
  ''' <param name="returnError">Outputs any error message.</param>
  ''' <returns>True if the assignment succeeded; otherwise, False.</returns>
  <System.Runtime.CompilerServices.Extension>
  Public Function SetPropertyValue(sender As Object, propertyName As String, value As String, Optional ByRef returnError As String = "") As Boolean
    Return ObjectPropertyHandler.SetPropertyValue(sender, propertyName, value, returnError)
  End Function
  ''' <summary>
  ''' Sets the value of an Integer property on the object.
  ''' </summary>
  ''' <param name="sender">The object containing the property.</param>
  ''' <param name="propertyName">The name of the property.</param>
  ''' <param name="value">The value to assign.</param>
  ''' <param name="returnError">Outputs any error message.</param>
  ''' <returns>True if the assignment succeeded; otherwise, False.</returns>
  <System.Runtime.CompilerServices.Extension>
  Public Function SetPropertyValue(sender As Object, propertyName As String, value As Integer, Optional ByRef returnError As String = "") As Boolean
    Return ObjectPropertyHandler.SetPropertyValue(sender, propertyName, value, returnError)
  End Function
  ''' <summary>
  ''' Sets the value of a Short property on the object.
  ''' </summary>
  ''' <param name="sender">The object containing the property.</param>
  ''' <param name="propertyName">The name of the property.</param>
  ''' <param name="value">The value to assign.</param>
  ''' <param name="returnError">Outputs any error message.</param>
  ''' <returns>True if the assignment succeeded; otherwise, False.</returns>
  <System.Runtime.CompilerServices.Extension>
  Public Function SetPropertyValue(sender As Object, propertyName As String, value As Short, Optional ByRef returnError As String = "") As Boolean
    Return ObjectPropertyHandler.SetPropertyValue(sender, propertyName, value, returnError)
  End Function
  ''' <summary>
  ''' Sets the value of a Decimal property on the object.
  ''' </summary>
  ''' <param name="sender">The object containing the property.</param>
  ''' <param name="propertyName">The name of the property.</param>
  ''' <param name="value">The value to assign.</param>
  ''' <param name="returnError">Outputs any error message.</param>
  ''' <returns>True if the assignment succeeded; otherwise, False.</returns>
  <System.Runtime.CompilerServices.Extension>
  Public Function SetPropertyValue(sender As Object, propertyName As String, value As Decimal, Optional ByRef returnError As String = "") As Boolean
    Return ObjectPropertyHandler.SetPropertyValue(sender, propertyName, value, returnError)
  End Function
  ''' <summary>
  ''' Sets the value of a DateTime property on the object.
  ''' </summary>
  ''' <param name="sender">The object containing the property.</param>
  ''' <param name="propertyName">The name of the property.</param>
  ''' <param name="value">The value to assign.</param>
  ''' <param name="returnError">Outputs any error message.</param>
  ''' <returns>True if the assignment succeeded; otherwise, False.</returns>
  <System.Runtime.CompilerServices.Extension>
  Public Function SetPropertyValue(sender As Object, propertyName As String, value As Date, Optional ByRef returnError As String = "") As Boolean
    Return ObjectPropertyHandler.SetPropertyValue(sender, propertyName, value, returnError)
  End Function
  ''' <summary>
  ''' Sets the value of a Boolean property on the object.
  ''' </summary>
  ''' <param name="sender">The object containing the property.</param>
  ''' <param name="propertyName">The name of the property.</param>
  ''' <param name="value">The value to assign.</param>
  ''' <param name="returnError">Outputs any error message.</param>
  ''' <returns>True if the assignment succeeded; otherwise, False.</returns>
  <System.Runtime.CompilerServices.Extension>
  Public Function SetPropertyValue(sender As Object, propertyName As String, value As Boolean, Optional ByRef returnError As String = "") As Boolean
    Return ObjectPropertyHandler.SetPropertyValue(sender, propertyName, value, returnError)
  End Function
  ''' <summary>
  ''' Sets the value of a property on the object.
  ''' </summary>
  ''' <param name="sender">The object containing the property.</param>
  ''' <param name="propertyName">The name of the property.</param>
  ''' <param name="value">The value to assign.</param>
  ''' <param name="returnError">Outputs any error message.</param>
  ''' <returns>True if the assignment succeeded; otherwise, False.</returns>
  <System.Runtime.CompilerServices.Extension>
  Public Function SetPropertyValue(sender As Object, propertyName As String, value As Object, Optional ByRef returnError As String = "") As Boolean
    Return ObjectPropertyHandler.SetPropertyValue(sender, propertyName, value, returnError)
  End Function
  ''' <summary>
  ''' Clears (resets to default) all properties of the object except those listed in the split string.
  ''' </summary>
  ''' <param name="sender">The object to clear.</param>
  ''' <param name="exceptSplitString">A comma-separated string of property names to be excluded from clearing.</param>
  ''' <param name="includePrivates">If True, private properties are also cleared.</param>
  ''' <param name="returnMsg">Outputs any error or informational messages.</param>
  ''' <returns>The number of properties cleared.</returns>
  ''' <remarks>
  ''' Example usage:
  ''' <code>
  ''' Dim cleared As Integer = myObj.ClearValues("id, languageId")
  ''' </code>
  ''' </remarks>
  <System.Runtime.CompilerServices.Extension>
  Public Function ClearValues(
    sender As Object,
    Optional exceptSplitString As String = "id, languageId",
    Optional includePrivates As Boolean = False,
    Optional ByRef returnMsg As String = "") As Integer
    Return ClearValues(sender, Split(exceptSplitString.Replace(" ", ""), ",", , CompareMethod.Text).ToList, includePrivates, returnMsg)
  End Function
  ''' <summary>
  ''' Clears (resets to default) all properties of the object except those in the provided list.
  ''' </summary>
  ''' <param name="sender">The object to clear.</param>
  ''' <param name="except">A list of property names to be excluded from clearing. Default is Nothing.</param>
  ''' <param name="includePrivates">If True, private properties are also cleared.</param>
  ''' <param name="returnMsg">Outputs any error or informational messages.</param>
  ''' <returns>The number of properties cleared.</returns>
  <Extension()>
  Public Function ClearValues(
      sender As Object,
      Optional except As List(Of String) = Nothing,
      Optional includePrivates As Boolean = False,
      Optional ByRef returnMsg As String = "") As Integer
    If IsNothing(except) Then
      except = New List(Of String)
    End If

    Return ClearProperties(sender, except, includePrivates, returnMsg)
  End Function
  ''' <summary>
  ''' Copies the value of all matching properties from the source object to the target object.
  ''' </summary>
  ''' <param name="source">The source object to copy values from.</param>
  ''' <param name="target">The target object to copy values into.</param>
  ''' <param name="includePrivates">If True, private properties are also copied.</param>
  ''' <returns>The number of properties copied.</returns>
  <System.Runtime.CompilerServices.Extension>
  Public Function CopyValues(source As Object, target As Object, Optional includePrivates As Boolean = False) As Integer
    Dim retMsg As String = String.Empty
    Return CopyValues(source, target, "*", includePrivates, False, False, retMsg)
  End Function
  ''' <summary>
  ''' Copies the value of all matching properties with the option to ignore null values.
  ''' </summary>
  ''' <param name="source">The source object.</param>
  ''' <param name="target">The target object.</param>
  ''' <param name="includePrivates">If True, private properties are included.</param>
  ''' <param name="ignoreNullValues">If True, null values are ignored during the copy.</param>
  ''' <returns>The number of properties copied.</returns>
  <System.Runtime.CompilerServices.Extension>
  Public Function CopyValues(source As Object, target As Object, Optional includePrivates As Boolean = False, Optional ignoreNullValues As Boolean = False) As Integer
    Dim retMsg As String = String.Empty
    Return CopyValues(source, target, "*", includePrivates, ignoreNullValues, False, retMsg)
  End Function
  ''' <summary>
  ''' Copies the value of all matching properties with an option to ignore null values and return a status message.
  ''' </summary>
  ''' <param name="source">The source object.</param>
  ''' <param name="target">The target object.</param>
  ''' <param name="includePrivates">If True, private properties are included.</param>
  ''' <param name="ignoreNullValues">If True, null values are ignored.</param>
  ''' <param name="returnMsg">Outputs error or informational messages.</param>
  ''' <returns>The number of properties copied.</returns>
  <System.Runtime.CompilerServices.Extension>
  Public Function CopyValues(source As Object, target As Object, Optional includePrivates As Boolean = False, Optional ignoreNullValues As Boolean = False, Optional ByRef returnMsg As String = "") As Integer
    Return CopyValues(source, target, "*", includePrivates, ignoreNullValues, False, returnMsg)
  End Function
  ''' <summary>
  ''' Copies the value of all matching properties with the option to compare values.
  ''' </summary>
  ''' <param name="source">The source object.</param>
  ''' <param name="target">The target object.</param>
  ''' <param name="includePrivates">If True, private properties are included.</param>
  ''' <param name="ignoreNullValues">If True, null values are ignored.</param>
  ''' <param name="compareValues">If True, values are compared before copying.</param>
  ''' <param name="returnMsg">Outputs error or informational messages.</param>
  ''' <returns>The number of properties copied.</returns>
  <System.Runtime.CompilerServices.Extension>
  Public Function CopyValues(source As Object, target As Object, Optional includePrivates As Boolean = False, Optional ignoreNullValues As Boolean = False, Optional compareValues As Boolean = True, Optional ByRef returnMsg As String = "") As Integer
    Return CopyValues(source, target, "*", includePrivates, ignoreNullValues, compareValues, returnMsg)
  End Function
  ''' <summary>
  ''' Copies the value of all matching properties with a given field filter (comma-separated), with option to compare values.
  ''' </summary>
  ''' <param name="source">The source object.</param>
  ''' <param name="target">The target object.</param>
  ''' <param name="fieldsSplit">A comma-separated string of property names to copy.</param>
  ''' <param name="includePrivates">If True, private properties are included.</param>
  ''' <param name="ignoreNullValues">If True, null values are ignored.</param>
  ''' <param name="compareValues">If True, values are compared before copying.</param>
  ''' <param name="returnMsg">Outputs error or informational messages.</param>
  ''' <returns>The number of properties copied.</returns>
  <System.Runtime.CompilerServices.Extension>
  Public Function CopyValues(source As Object, target As Object, Optional fieldsSplit As String = "id, languageId", Optional includePrivates As Boolean = False, Optional ignoreNullValues As Boolean = False, Optional compareValues As Boolean = True, Optional ByRef returnMsg As String = "") As Integer
    Return CopyValues(source, target, Split(fieldsSplit.Replace(" ", ""), ",", , CompareMethod.Text).ToList, includePrivates, ignoreNullValues, compareValues, returnMsg)
  End Function
  ''' <summary>
  ''' Copies the value of all matching properties with a given list of fields, with option to compare values.
  ''' </summary>
  ''' <param name="source">The source object.</param>
  ''' <param name="target">The target object.</param>
  ''' <param name="fields">A list of property names to copy. Default is Nothing.</param>
  ''' <param name="includePrivates">If True, private properties are included.</param>
  ''' <param name="ignoreNullValues">If True, null values are ignored.</param>
  ''' <param name="compareValues">If True, values are compared before copying.</param>
  ''' <param name="returnMsg">Outputs error or informational messages.</param>
  ''' <returns>The number of properties copied.</returns>
  ''' <remarks>
  ''' Example usage:
  ''' <code>
  ''' Dim copied As Integer = sourceObj.CopyValues(targetObj, includePrivates:=True)
  ''' </code>
  ''' </remarks>
  <Extension()>
  Public Function CopyValues(
    source As Object,
    target As Object,
    Optional fields As List(Of String) = Nothing,
    Optional includePrivates As Boolean = False,
    Optional ignoreNullValues As Boolean = False,
    Optional compareValues As Boolean = True,
    Optional ByRef returnMsg As String = ""
    ) As Integer
    Dim cntCopied As Integer = 0

    returnMsg = String.Empty
    Try
      cntCopied = CopyMatchingCachedProperties(source, target, fields, includePrivates, ignoreNullValues, compareValues, returnMsg)
    Catch ex As Exception
      cntCopied = -1
      returnMsg = ex.ToMessagesString(True, vbNewLine)
    End Try

    Return cntCopied
  End Function
  ''' <summary>
  ''' Compares the values of matching properties from the source object with the compare object.
  ''' </summary>
  ''' <param name="source">The original object.</param>
  ''' <param name="compare">The object to compare with.</param>
  ''' <param name="includePrivates">If True, private properties are included in the comparison.</param>
  ''' <param name="ignoreNullValues">If True, null values are ignored during comparison.</param>
  ''' <param name="returnMsg">Outputs any error or informational messages.</param>
  ''' <returns>An ImmutableList of CompareValueItem objects that capture the differences.</returns>
  <System.Runtime.CompilerServices.Extension>
  Public Function CompareValues(
    source As Object,
    compare As Object,
    Optional includePrivates As Boolean = False,
    Optional ignoreNullValues As Boolean = False,
    Optional ByRef returnMsg As String = ""
    ) As ImmutableList(Of CompareValueItem)
    Return CompareValues(source, compare, "*", includePrivates, ignoreNullValues, returnMsg)
  End Function
  ''' <summary>
  ''' Compares the values of matching properties from the source object with the compare object.
  ''' </summary>
  ''' <param name="source">The original object.</param>
  ''' <param name="compare">The object to compare with.</param>
  ''' <param name="fieldsSplit">A comma-separated string of property names.</param>
  ''' <param name="includePrivates">If True, private properties are included in the comparison.</param>
  ''' <param name="ignoreNullValues">If True, null values are ignored during comparison.</param>
  ''' <param name="returnMsg">Outputs any error or informational messages.</param>
  ''' <returns>An ImmutableList of CompareValueItem objects that capture the differences.</returns>
  <System.Runtime.CompilerServices.Extension>
  Public Function CompareValues(
    source As Object,
    compare As Object,
    Optional fieldsSplit As String = "id, languageId",
    Optional includePrivates As Boolean = False,
    Optional ignoreNullValues As Boolean = False,
    Optional ByRef returnMsg As String = ""
    ) As ImmutableList(Of CompareValueItem)
    Return CompareValues(source, compare, Split(fieldsSplit.Replace(" ", ""), ",", , CompareMethod.Text).ToList, includePrivates, ignoreNullValues, returnMsg)
  End Function
  ''' <summary>
  ''' Compares the values of matching properties from the source object with the compare object.
  ''' </summary>
  ''' <param name="source">The original object.</param>
  ''' <param name="compare">The object to compare with.</param>
  ''' <param name="fields">A list of property names to compare. Default is Nothing.</param>
  ''' <param name="includePrivates">If True, private properties are included in the comparison.</param>
  ''' <param name="ignoreNullValues">If True, null values are ignored during comparison.</param>
  ''' <param name="returnMsg">Outputs any error or informational messages.</param>
  ''' <returns>An ImmutableList of CompareValueItem objects that capture the differences.</returns>
  ''' <remarks>
  ''' Example usage:
  ''' <code>
  ''' Dim differences = originalObj.CompareValues(updatedObj)
  ''' </code>
  ''' </remarks>
  Public Function CompareValues(
    source As Object,
    compare As Object,
    Optional fields As List(Of String) = Nothing,
    Optional includePrivates As Boolean = False,
    Optional ignoreNullValues As Boolean = False,
    Optional ByRef returnMsg As String = ""
    ) As ImmutableList(Of CompareValueItem)
    returnMsg = String.Empty
    Try
      Return CompareMatchingCachedProperties(source, compare, fields, includePrivates, ignoreNullValues, returnMsg)
    Catch ex As Exception
      returnMsg = ex.ToMessagesString(True, vbNewLine)
      Return Nothing
    End Try
  End Function
  ''' <summary>
  ''' Represents a difference found when comparing property values between objects.
  ''' </summary>
  Public Class CompareValueItem
    ''' <summary>Name of the property.</summary>
    Public Property Name As String = String.Empty
    ''' <summary>Original value from the source object.</summary>
    Public Property OriginalValue As Object = Nothing
    ''' <summary>Updated value from the compare object.</summary>
    Public Property UpdatedValue As Object = Nothing

    ''' <summary>
    ''' Initializes a new instance of <see cref="CompareValueItem"/>.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Initializes a new instance of <see cref="CompareValueItem"/> with the specified details.
    ''' </summary>
    ''' <param name="name">The property name.</param>
    ''' <param name="originalvalue">The original property value.</param>
    ''' <param name="updatedValue">The updated property value.</param>
    Public Sub New(name As String, originalvalue As Object, updatedValue As Object)
      Me.Name = name
      Me.OriginalValue = originalvalue
      Me.UpdatedValue = updatedValue
    End Sub
  End Class
#Region "internal functions: Copy/Compare ..."
  Private Class PropertyMap
    Public Property SourceProperty As PropertyInfo
    Public Property TargetProperty As PropertyInfo
  End Class
  ''' <summary>
  ''' Retrieves (and caches) the properties of the given type.
  ''' </summary>
  ''' <param name="sender">The type to inspect.</param>
  ''' <returns>A list of PropertyInfo objects.</returns>
  Private Function GetProperties(sender As Type) As IList(Of PropertyInfo)
    Dim cName As String = GetClassName(sender)
    If IsNothing(_props) OrElse Not _props.ContainsKey(cName) Then AddProperties(sender)
    Return _props(cName)
  End Function
  Private Function GetMatchingProperties(
      sourceType As Type,
      targetType As Type,
      Optional includePrivates As Boolean = False
      ) As IList(Of PropertyMap)
    Dim sourceProperties = GetProperties(sourceType)
    Dim targetProperties = GetProperties(targetType)
    Dim matchingPropertyPairs = From sourceProperty In sourceProperties
                                From targetProperty In targetProperties
                                Where sourceProperty.Name = targetProperty.Name AndAlso
                                sourceProperty.CanRead AndAlso targetProperty.CanWrite AndAlso
                                If(includePrivates = True,
                                   True,
                                   sourceProperty.PropertyType.IsPublic AndAlso
                                   targetProperty.PropertyType.IsPublic) AndAlso
                                sourceProperty.PropertyType = targetProperty.PropertyType
                                Select New PropertyMap With {
                                    .SourceProperty = sourceProperty,
                                    .TargetProperty = targetProperty
                                    }
    Return matchingPropertyPairs.ToList
  End Function
  ''' <summary>
  ''' Caches the public PropertyInfos of a given type to speed up later access.
  ''' </summary>
  ''' <param name="sender">The type whose properties will be cached.</param>
  Private Sub AddProperties(sender As Type)
    Dim cName = GetClassName(sender)

    If IsNothing(_props) Then _props = ImmutableDictionary(Of String, ImmutableList(Of PropertyInfo)).Empty

    Dim objectProperties As List(Of PropertyInfo)
    objectProperties = sender.GetProperties.ToList

    If Not _props.ContainsKey(cName) Then
      Try
        _props = _props.Add(cName, ImmutableList.CreateRange(objectProperties))
      Catch ex As Exception
        Console.Write(ex.Message)
      End Try
    End If
  End Sub
  ''' <summary>
  ''' Caches the property mapping between source and target objects.
  ''' </summary>
  ''' <param name="source">Source object.</param>
  ''' <param name="target">Target object.</param>
  ''' <param name="includePrivates">Flag to indicate whether to include private properties.</param>
  Private Sub AddPropertyMap(source As Object,
                             target As Object,
                             Optional includePrivates As Boolean = False)
    Dim propertyMaps = GetMatchingProperties(source.GetType, target.GetType, includePrivates)
    Dim cName As String = GetClassName(source.GetType, target.GetType, includePrivates)

    If IsNothing(_maps) Then _maps = ImmutableDictionary(Of String, ImmutableList(Of PropertyMap)).Empty

    If Not _maps.ContainsKey(cName) Then _maps = _maps.Add(cName, ImmutableList.CreateRange(propertyMaps))
  End Sub
  ''' <summary>
  ''' Performs property copying from source to target using the cached property mappings.
  ''' </summary>
  ''' <param name="source">The source object.</param>
  ''' <param name="target">The target object.</param>
  ''' <param name="fields">Optional list of property names to involve in the copy.</param>
  ''' <param name="includePrivates">If True, private properties are considered.</param>
  ''' <param name="ignoreNullValues">If True, null values in the source are not copied.</param>
  ''' <param name="compareValues">Optional. When true, values will be compared and only copied if different.</param>
  ''' <param name="returnMsg">Outputs any error messages.</param>
  ''' <returns>The number of successfully copied property values.</returns>
  Private Function CopyMatchingCachedProperties(
    source As Object,
    target As Object,
    Optional fields As List(Of String) = Nothing,
    Optional includePrivates As Boolean = False,
    Optional ignoreNullValues As Boolean = False,
    Optional compareValues As Boolean = True,
    Optional ByRef returnMsg As String = ""
  ) As Integer
    returnMsg = String.Empty

    If IsNothing(source) Then
      returnMsg = "source cannot be NULL!"
      Return 0
    End If

    If IsNothing(target) Then
      returnMsg = "target cannot be NULL!"
      Return 0
    End If

    Dim errList = New StringBuilder
    Dim cntCopied As Integer = 0

    Try
      If IsNothing(fields) Then fields = New List(Of String)
      If fields.Any(Function(m) m = "*") Then fields.Clear()

      Dim className As String = GetClassName(source.GetType, target.GetType, includePrivates)
      If IsNothing(_maps) OrElse Not _maps.ContainsKey(className) Then
        AddPropertyMap(source, target, includePrivates)
      End If

      Dim properties As IList(Of PropertyMap)
      properties = _maps(className)
      Dim srcVal As Object = Nothing
      Dim doCopy As Boolean = False
      For i As Integer = 0 To properties.Count2 - 1
        Dim propertyMap = properties(i)
        Try
          If fields.IsEmpty OrElse fields.Any(Function(m) m.Equals(propertyMap.TargetProperty.Name, StringComparison.OrdinalIgnoreCase)) Then
            srcVal = propertyMap.SourceProperty.GetValue(source, Nothing)
            If IsNothing(srcVal) AndAlso ignoreNullValues Then
            Else
              If compareValues Then
                If Not IsNothing(srcVal) Then
                  doCopy = Not srcVal.Equals(propertyMap.TargetProperty.GetValue(target, Nothing))
                Else
                  doCopy = Not IsNothing(propertyMap.TargetProperty.GetValue(target, Nothing))
                End If
              Else
                doCopy = True
              End If

              If doCopy Then
                cntCopied += 1
                propertyMap.TargetProperty.SetValue(target, srcVal, Nothing)
              End If
            End If
          End If
        Catch ex As Exception
          If IsNothing(propertyMap.SourceProperty) Then
            errList.Append(propertyMap.TargetProperty.Name & " (" & i & ") not copied: " & ex.ToMessagesString(True, vbNewLine) & vbNewLine)
          Else
            errList.Append(propertyMap.SourceProperty.Name & " (" & i & ") not copied: " & ex.ToMessagesString(True, vbNewLine) & vbNewLine)
          End If
        End Try
      Next
    Catch ex As Exception
      returnMsg = ex.ToMessagesString(True, vbNewLine)
    End Try

    If errList.Length > 0 Then returnMsg = errList.ToString
    errList.Clear()
    errList = Nothing

    Return cntCopied
  End Function
  ''' <summary>
  ''' Performs a property comparison on the source and compare objects using the cached property mappings.
  ''' </summary>
  ''' <param name="source">The original object.</param>
  ''' <param name="compare">The object to compare with.</param>
  ''' <param name="fields">Optional list of property names to involve in the comparison.</param>
  ''' <param name="includePrivates">If True, private properties are considered.</param>
  ''' <param name="ignoreNullValues">Passed through; not evaluated during comparison.</param>
  ''' <param name="returnMsg">Outputs any error messages.</param>
  ''' <returns>An ImmutableList of CompareValueItem objects.</returns>
  Private Function CompareMatchingCachedProperties(
    source As Object,
    compare As Object,
    Optional fields As List(Of String) = Nothing,
    Optional includePrivates As Boolean = False,
    Optional ignoreNullValues As Boolean = False,
    Optional ByRef returnMsg As String = ""
  ) As ImmutableList(Of CompareValueItem)
    returnMsg = String.Empty

    Dim errList = New StringBuilder
    Dim valueChanges = ImmutableList.CreateBuilder(Of CompareValueItem)

    Try
      If IsNothing(fields) Then fields = New List(Of String)
      If fields.Any(Function(m) m = "*") Then fields.Clear()

      Dim className As String = GetClassName(source.GetType, compare.GetType, includePrivates)
      If IsNothing(_maps) OrElse Not _maps.ContainsKey(className) Then
        AddPropertyMap(source, compare, includePrivates)
      End If

      Dim properties As IList(Of PropertyMap)
      properties = _maps(className)
      For i As Integer = 0 To properties.Count2 - 1
        Dim propertyMap = properties(i)
        Try
          If fields.IsEmpty OrElse fields.Any(Function(m) m.Equals(propertyMap.TargetProperty.Name, StringComparison.OrdinalIgnoreCase)) Then
            Dim src As Object = propertyMap.SourceProperty.GetValue(source, Nothing)
            Dim dst As Object = propertyMap.TargetProperty.GetValue(compare, Nothing)

            Try
              Select Case propertyMap.SourceProperty.PropertyType
                Case GetType(Guid), GetType(Global.System.Nullable(Of Guid))
                  If Not IsNothing(src) AndAlso Not IsNothing(dst) Then
                    If Not src.ToString = dst.ToString Then
                      valueChanges.Add(New CompareValueItem(propertyMap.SourceProperty.Name, src, dst))
                    Else
                      'Do not add compare item here!
                    End If
                  Else
                    If IsNothing(src) <> IsNothing(dst) Then
                      valueChanges.Add(New CompareValueItem(propertyMap.SourceProperty.Name, src, dst))
                    End If
                  End If

                Case Else
                  If propertyMap.SourceProperty.PropertyType.Name.StartsWith("HashSet") OrElse
                     propertyMap.SourceProperty.PropertyType.Name.StartsWith("ICollection") Then
                    'Do not add compare item here!
                  Else
                    If If(TypeOf src Is IConvertible OrElse TypeOf dst Is IConvertible, CType(src, String) <> CType(dst, String), Not Object.Equals(src, dst)) Then
                      valueChanges.Add(New CompareValueItem(propertyMap.SourceProperty.Name, src, dst))
                    Else
                      'Do not add compare item here!
                    End If
                  End If
              End Select
            Catch ex2 As Exception
              Console.Write(ex2.ToMessagesString(True, vbNewLine))
            End Try
          End If
        Catch ex As Exception
          If IsNothing(propertyMap.SourceProperty) Then
            errList.Append(propertyMap.TargetProperty.Name & " (" & i & ") not compared: " & ex.ToMessagesString(True, vbNewLine) & vbNewLine)
          ElseIf IsNothing(propertyMap.TargetProperty) Then
            errList.Append(propertyMap.SourceProperty.Name & " (" & i & ") not compared: " & ex.ToMessagesString(True, vbNewLine) & vbNewLine)
          End If
        End Try
      Next
    Catch ex As Exception
      returnMsg = ex.ToMessagesString(True, vbNewLine)
    End Try

    If errList.Length > 0 Then returnMsg = errList.ToString
    errList.Clear()
    errList = Nothing

    Try
      Return valueChanges.ToImmutable
    Catch ex As Exception
      Return ImmutableList(Of CompareValueItem).Empty
    Finally
      valueChanges.Clear()
      valueChanges = Nothing
    End Try
  End Function
  ''' <summary>
  ''' Clears (resets) properties on the target object.
  ''' </summary>
  ''' <param name="source">Target object whose properties will be cleared.</param>
  ''' <param name="except">List of properties to exclude from clearing.</param>
  ''' <param name="includePrivates">Flag to determine if private properties should be cleared.</param>
  ''' <param name="returnMsg">Outputs any error messages.</param>
  ''' <returns>The number of properties cleared.</returns>
  Private Function ClearProperties(
    source As Object,
    except As List(Of String),
    Optional includePrivates As Boolean = False,
    Optional ByRef returnMsg As String = ""
    ) As Integer
    returnMsg = String.Empty

    Dim errList = New StringBuilder
    Dim cntCleared As Integer = 0

    Try
      If IsNothing(except) Then except = New List(Of String)
      If Not except.Contains("*") Then
        Dim properties As IList(Of PropertyInfo)
        properties = GetProperties(source.GetType)
        For i As Integer = 0 To properties.Count2 - 1
          Dim property_ As PropertyInfo = properties.Item(i)
          Try
            If Not except.Any(Function(m) m.Equals(property_.Name, StringComparison.OrdinalIgnoreCase)) Then
              If property_.CanWrite AndAlso (property_.PropertyType.IsPublic OrElse includePrivates) Then
                property_.SetValue(source, Nothing, Nothing)
                cntCleared += 1
              End If
            End If
          Catch ex As Exception
            If Not IsNothing(property_) Then
              errList.Append(property_.Name & " (" & i & ") not cleared: " & ex.ToMessagesString(True, vbNewLine) & vbNewLine)
            End If
          End Try
        Next
      Else
        Console.Write("all properties excluded!")
      End If
    Catch ex As Exception
      returnMsg = ex.ToMessagesString(True, vbNewLine)
    End Try

    If errList.Length > 0 Then returnMsg = errList.ToString
    errList.Clear()
    errList = Nothing

    Return cntCleared
  End Function
  ''' <summary>
  ''' Generates a unique class name string based on the source type and an optional target type.
  ''' </summary>
  ''' <param name="sourceType">Source type.</param>
  ''' <param name="targetType">Optional target type.</param>
  ''' <param name="includePrivates">Flag indicating if private properties are included.</param>
  ''' <returns>A string representing the unique class name.</returns>
  Private Function GetClassName(
      sourceType As Type,
      Optional targetType As Type = Nothing,
      Optional includePrivates As Boolean = False
    ) As String
    Dim cName As String = If(includePrivates, "CopyPriv_", "Copy_") & sourceType.FullName.Replace(".", "_")
    If Not IsNothing(targetType) Then
      cName &= "_" & targetType.FullName.Replace(".", "_")
    End If
    Return cName
  End Function
#End Region

End Module
