Imports System.Reflection

''' <summary>
''' Looks up properties by name, ignoring case. Readers fall back to a default, and writers convert
''' the value to the property type and report failures through returnError.
''' </summary>
Public Module ObjectPropertyHandler
    Public Function GetPropertyType(sender As Object, propertyName As String) As Type
        ' A Nothing sender or an empty name gives GetType(Object), the same result as when no
        ' property is found.
        If IsNothing(sender) Then Return GetType(Object)
        If Len(propertyName) = 0 Then Return GetType(Object)

        ' Matching lowercases both names, so "customerid" finds CustomerId. If two properties
        ' differ only in case, whichever GetProperties lists first is used.
        Dim lowerName As String = propertyName.ToLower()
        ' NonPublic and Static are included, so private and Shared properties are found as well.
        Dim pInfo = sender.GetType().GetProperties(
            BindingFlags.Public Or
            BindingFlags.NonPublic Or
            BindingFlags.Instance Or
            BindingFlags.Static
            ).Where(Function(pi As PropertyInfo) pi.Name.ToLower().Equals(lowerName)).FirstOrDefault()

        If Not IsNothing(pInfo) Then
            Try
                ' Indexed properties such as Item are skipped, so the call falls through to
                ' GetType(Object).
                If pInfo.GetIndexParameters().Length = 0 Then
                    Return pInfo.PropertyType
                End If
            Catch ex As Exception
                Return ex.GetType()
            End Try
        End If

        Return GetType(Object)
    End Function

    ''' <summary>
    ''' Checking if the Property does exist inside the object
    ''' </summary>
    ''' <returns>Boolean</returns>
    Public Function HasProperty(sender As Object, propertyName As String) As Boolean
        If IsNothing(sender) Then Return False
        ' Unlike the getters, an empty name is not rejected up front, and a Nothing name throws on
        ' ToLower.
        Dim lowerName As String = propertyName.ToLower()
        Return sender.GetType().GetProperties(
            BindingFlags.Public Or
            BindingFlags.NonPublic Or
            BindingFlags.Instance Or
            BindingFlags.Static
            ).Any(Function(pi As PropertyInfo) pi.Name.ToLower().Equals(lowerName))
    End Function

    ''' <summary>
    ''' Checking if the Property does exist inside the object
    ''' </summary>
    ''' <returns>Boolean</returns>
    Public Function HasProperty(sender As Type, propertyName As String) As Boolean
        ' Neither argument is checked, so a Nothing type or name throws.
        Dim lowerName As String = propertyName.ToLower()
        Return sender.GetProperties(
            BindingFlags.Public Or
            BindingFlags.NonPublic Or
            BindingFlags.Instance Or
            BindingFlags.Static
            ).Any(Function(pi As PropertyInfo) pi.Name.ToLower().Equals(lowerName))
    End Function

    ''' <summary>
    ''' Getting the value of the property from an object
    ''' </summary>
    ''' <param name="sender">Class with the Property</param>
    ''' <param name="propertyName">Property name you want to get</param>
    ''' <param name="defaultValue">Return value if Property not found or error</param>
    Public Function GetPropertyValue(sender As Object, propertyName As String, defaultValue As String) As String
        ' CObj selects the Object overload; without it this call would resolve back to this String
        ' overload.
        Dim retVal As Object = GetPropertyValue(sender, propertyName, CObj(defaultValue))
        If Not IsNothing(retVal) Then
            Try
                Return retVal.ToString()
            Catch ex As Exception
                Return CStr(retVal)
            End Try
        Else
            Return defaultValue
        End If
    End Function

    ''' <summary>
    ''' Getting the value of the property from an object
    ''' </summary>
    ''' <param name="sender">Class with the Property</param>
    ''' <param name="propertyName">Property name you want to get</param>
    ''' <param name="defaultValue">Return value if Property not found or error</param>
    Public Function GetPropertyValue(sender As Object, propertyName As String, defaultValue As Integer) As Integer
        ' The default is passed as text, so a missing property returns that text, which parses
        ' back to defaultValue.
        Dim pVal As String = GetPropertyValue(sender, propertyName, CStr(defaultValue))
        ' The range check keeps CInt from overflowing: "3000000000" returns defaultValue. CInt
        ' rounds fractions, so "3.7" gives 4.
        If IsNumeric(pVal) AndAlso CDec(pVal) <= Integer.MaxValue AndAlso CDec(pVal) >= Integer.MinValue Then
            Return CInt(pVal)
        Else
            Return defaultValue
        End If
    End Function

    ''' <summary>
    ''' Getting the value of the property from an object
    ''' </summary>
    ''' <param name="sender">Class with the Property</param>
    ''' <param name="propertyName">Property name you want to get</param>
    ''' <param name="defaultValue">Return value if Property not found or error</param>
    Public Function GetPropertyValue(sender As Object, propertyName As String, defaultValue As Int16) As Int16
        Dim pVal As String = GetPropertyValue(sender, propertyName, CStr(defaultValue))
        ' Int16 accepts -32768 to 32767 only. A property holding 40000 returns defaultValue.
        If IsNumeric(pVal) AndAlso CDec(pVal) <= Int16.MaxValue AndAlso CDec(pVal) >= Int16.MinValue Then
            Return CShort(pVal)
        Else
            Return defaultValue
        End If
    End Function

    ''' <summary>
    ''' Getting the value of the property from an object
    ''' </summary>
    ''' <param name="sender">Class with the Property</param>
    ''' <param name="propertyName">Property name you want to get</param>
    ''' <param name="defaultValue">Return value if Property not found or error</param>
    Public Function GetPropertyValue(sender As Object, propertyName As String, defaultValue As Decimal) As Decimal
        Dim pVal As String = GetPropertyValue(sender, propertyName, CStr(defaultValue))
        If IsNumeric(pVal) Then
            Return CDec(pVal)
        Else
            Return defaultValue
        End If
    End Function

    ''' <summary>
    ''' Getting the value of the property from an object
    ''' </summary>
    ''' <param name="sender">Class with the Property</param>
    ''' <param name="propertyName">Property name you want to get</param>
    ''' <param name="defaultValue">Return value if Property not found or error</param>
    Public Function GetPropertyValue(sender As Object, propertyName As String, defaultValue As DateTime) As DateTime
        Dim pVal As String = GetPropertyValue(sender, propertyName, CStr(defaultValue))
        ' IsDate and DateTime.Parse both read the text with the current culture.
        If IsDate(pVal) Then
            Return DateTime.Parse(pVal)
        Else
            Return defaultValue
        End If
    End Function

    ''' <summary>
    ''' Getting the value of the property from an object
    ''' </summary>
    ''' <param name="sender">Class with the Property</param>
    ''' <param name="propertyName">Property name you want to get</param>
    ''' <param name="defaultValue">Return value if Property not found or error</param>
    Public Function GetPropertyValue(sender As Object, propertyName As String, defaultValue As Boolean) As Boolean
        Dim pVal As String = GetPropertyValue(sender, propertyName, CStr(defaultValue))
        ' "-1" counts as True because VB converts True to -1. Anything else, such as "yes" or "2",
        ' returns defaultValue.
        If pVal.Equals("1", StringComparison.OrdinalIgnoreCase) OrElse pVal.Equals("-1", StringComparison.OrdinalIgnoreCase) OrElse pVal.Equals("on", StringComparison.OrdinalIgnoreCase) OrElse pVal.Equals("true", StringComparison.OrdinalIgnoreCase) Then
            Return True
        ElseIf pVal.Equals("0", StringComparison.OrdinalIgnoreCase) OrElse pVal.Equals("off", StringComparison.OrdinalIgnoreCase) OrElse pVal.Equals("false", StringComparison.OrdinalIgnoreCase) Then
            Return False
        Else
            Return defaultValue
        End If
    End Function

    ''' <summary>
    ''' Getting the value of the property from an object
    ''' </summary>
    ''' <param name="sender">Class with the Property</param>
    ''' <param name="propertyName">Property name you want to get</param>
    ''' <param name="defaultValue">Return value if Property not found or error</param>
    Public Function GetPropertyValue(sender As Object, propertyName As String, Optional defaultValue As Object = Nothing) As Object
        If IsNothing(sender) Then Return defaultValue
        If Len(propertyName) = 0 Then Return defaultValue

        Dim lowerName As String = propertyName.ToLower()
        Dim pInfo = sender.GetType().GetProperties(
            BindingFlags.Public Or
            BindingFlags.NonPublic Or
            BindingFlags.Instance Or
            BindingFlags.Static
            ).Where(Function(pi As PropertyInfo) pi.Name.ToLower().Equals(lowerName)).FirstOrDefault()

        If Not IsNothing(pInfo) Then
            Try
                Dim pIndexParameters = pInfo.GetIndexParameters()

                ' GetValue without index arguments cannot read an indexer, so such a property
                ' yields defaultValue.
                If pIndexParameters.Length = 0 Then
                    Return pInfo.GetValue(sender)
                End If
            Catch ex As Exception
                ' A getter that throws makes this return defaultValue.
                Return defaultValue
            End Try
        End If

        Return defaultValue
    End Function

    ''' <summary>
    ''' Gets a list of elements from a property. T => Type of the elements in the property.
    ''' Return defaultList param or an empty list when property is not a list
    ''' </summary>
    ''' <param name="sender">Class with the Property</param>
    ''' <param name="propertyName">Property name holding the list</param>
    ''' <param name="defaultList">Return value if Property not found or on error</param>
    Public Function GetPropertyList(Of T)(sender As Object, propertyName As String, Optional defaultList As List(Of T) = Nothing) As List(Of T)
        Dim tmpArray As Collections.Immutable.ImmutableList(Of T).Builder = Collections.Immutable.ImmutableList.CreateBuilder(Of T)()

        For Each p In GetPropertyList(sender, propertyName)
            ' DirectCast needs each item to be a T, or the boxed T itself for value types.
            ' Otherwise InvalidCastException reaches the caller, because this loop is outside the
            ' Try.
            tmpArray.Add(DirectCast(p, T))
        Next

        Try
            ' ToList copies the items, so clearing the builder in Finally does not empty the
            ' returned list.
            Return tmpArray.ToList()
        Catch ex As Exception
        Finally
            tmpArray.Clear()
            tmpArray = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Gets a list of elements from a property. Don't use a List(Of T) as property type!
    ''' Return defaultList param or an empty list when property is not a list type
    ''' </summary>
    ''' <param name="sender">Class with the Property</param>
    ''' <param name="propertyName">Property name holding the list</param>
    ''' <param name="defaultList">Return value if Property not found or on error</param>
    Public Function GetPropertyList(sender As Object, propertyName As String, Optional defaultList As List(Of Object) = Nothing) As List(Of Object)
        Dim tmpArray As Collections.Immutable.ImmutableList(Of Object).Builder = Collections.Immutable.ImmutableList.CreateBuilder(Of Object)()

        Try
            For Each item In sender.GetType().GetProperties(
                                                                 BindingFlags.Public Or
                                                                 BindingFlags.NonPublic Or
                                                                 BindingFlags.Instance Or
                                                                 BindingFlags.Static
                                                                    ).Where(Function(m As PropertyInfo) m.Name.Equals(propertyName, StringComparison.OrdinalIgnoreCase)).ToArray()

                ' Only generic property types, or a property typed exactly as IEnumerable,
                ' contribute items. Every property whose name matches ignoring case is read, not
                ' just the first.
                If item.PropertyType.IsGenericType Then
                    Dim v As IEnumerable = item.GetValue(sender)
                    If Not IsNothing(v) Then
                        For Each nV In v
                            tmpArray.Add(nV)
                        Next
                    End If
                ElseIf item.PropertyType.IsArray Then
                    Dim v As Array = item.GetValue(sender)
                    For Each nV In v
                        tmpArray.Add(nV)
                    Next
                ElseIf item.PropertyType Is GetType(IEnumerable) Then
                    Dim v As IEnumerable = item.GetValue(sender)
                    For Each nV In v
                        tmpArray.Add(nV)
                    Next
                Else
                    Console.WriteLine("")
                End If
            Next
        Catch ex As Exception
            ' Any failure, including a Nothing sender, is caught here, and defaultList, or an
            ' empty list when none is given, is returned.
            Console.Write("Exception @ GetPropertyList: " & ex.Message)
            Return If(defaultList, New List(Of Object)())
        End Try

        Try
            Return tmpArray.ToList()
        Catch ex As Exception
            Return defaultList
        Finally
            tmpArray.Clear()
            tmpArray = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Getting the value type of the property from an object
    ''' </summary>
    ''' <param name="sender">Class with the Property</param>
    ''' <param name="propertyName">Property name you want to get</param>
    ''' <param name="defaultValue">Return value if Property not found or error</param>
    Public Function GetPropertyObject(sender As Object, propertyName As String, Optional defaultValue As Object = Nothing) As Object
        If IsNothing(sender) Then Return defaultValue
        If Len(propertyName) = 0 Then Return defaultValue

        Dim lowerName As String = propertyName.ToLower()
        Dim pInfo = sender.GetType().GetProperties(
            BindingFlags.Public Or
            BindingFlags.NonPublic Or
            BindingFlags.Instance Or
            BindingFlags.Static
            ).Where(Function(pi As PropertyInfo) pi.Name.ToLower().Equals(lowerName)).FirstOrDefault()

        If Not IsNothing(pInfo) Then
            Try
                ' Unlike GetPropertyValue, indexers are not filtered out here. Reading one throws,
                ' which is caught and returns defaultValue.
                Return pInfo.GetValue(sender)
            Catch ex As Exception
                Return defaultValue
            End Try
        End If

        Return defaultValue
    End Function

    ''' <summary>
    ''' Getting the value type of the property from an object
    ''' </summary>
    ''' <param name="sender">Class with the Property</param>
    ''' <param name="propertyName">Property name you want to get</param>
    ''' <param name="defaultValue">Return value if Property not found or error</param>
    Public Function GetPropertyObject(Of T)(sender As Object, propertyName As String, Optional ByVal defaultValue As T = Nothing) As T
        If IsNothing(sender) Then Return defaultValue
        If Len(propertyName) = 0 Then Return defaultValue

        Dim lowerName As String = propertyName.ToLower()
        Dim pInfo = sender.GetType().GetProperties(
            BindingFlags.Public Or
            BindingFlags.NonPublic Or
            BindingFlags.Instance Or
            BindingFlags.Static
            ).Where(Function(pi As PropertyInfo) pi.Name.ToLower().Equals(lowerName)).FirstOrDefault()

        If Not IsNothing(pInfo) Then
            Try
                Dim tmpVal = pInfo.GetValue(sender)
                ' The raw value goes through ExtendObjects.TryParseTo, with defaultValue as its
                ' fallback argument.
                Return ExtendObjects.TryParseTo(Of T)(tmpVal, defaultValue, "")
            Catch ex As Exception
                Return defaultValue
            End Try
        End If

        Return defaultValue
    End Function

    Public Function SetPropertyValue(sender As Object,
                                     propertyName As String,
                                     value As String,
                                     Optional ByRef returnError As String = "") As Boolean
        ' CObj routes every typed overload to the Object overload below instead of back to itself.
        Return SetPropertyValue(sender, propertyName, CObj(value), returnError)
    End Function
    Public Function SetPropertyValue(sender As Object,
                                     propertyName As String,
                                     value As Integer,
                                     Optional ByRef returnError As String = "") As Boolean
        Return SetPropertyValue(sender, propertyName, CObj(value), returnError)
    End Function
    Public Function SetPropertyValue(sender As Object,
                                     propertyName As String,
                                     value As Int16,
                                     Optional ByRef returnError As String = "") As Boolean
        Return SetPropertyValue(sender, propertyName, CObj(value), returnError)
    End Function
    Public Function SetPropertyValue(sender As Object,
                                     propertyName As String,
                                     value As Decimal,
                                     Optional ByRef returnError As String = "") As Boolean
        Return SetPropertyValue(sender, propertyName, CObj(value), returnError)
    End Function
    Public Function SetPropertyValue(sender As Object,
                                     propertyName As String,
                                     value As Date,
                                     Optional ByRef returnError As String = "") As Boolean
        Return SetPropertyValue(sender, propertyName, CObj(value), returnError)
    End Function
    Public Function SetPropertyValue(sender As Object,
                                     propertyName As String,
                                     value As Boolean,
                                     Optional ByRef returnError As String = "") As Boolean
        Return SetPropertyValue(sender, propertyName, CObj(value), returnError)
    End Function

    Public Function SetPropertyValue(sender As Object,
                                     propertyName As String,
                                     value As Object,
                                     Optional ByRef returnError As String = "") As Boolean
        ' returnError is cleared first. A Nothing sender or an empty name then returns False with
        ' no message.
        returnError = String.Empty
        If IsNothing(sender) Then Return False
        If Len(propertyName) = 0 Then Return False

        Dim lowerName As String = propertyName.ToLower()
        Dim pInfo = sender.GetType().GetProperties(
            BindingFlags.Public Or
            BindingFlags.NonPublic Or
            BindingFlags.Instance Or
            BindingFlags.Static
            ).Where(Function(pi As PropertyInfo) pi.Name.ToLower().Equals(lowerName)).FirstOrDefault()

        ' A read-only property ends up with the same "no Property ... found" message as a missing
        ' one.
        If Not IsNothing(pInfo) AndAlso pInfo.CanWrite Then
            Try
                ' A Nothing value is stored as String.Empty for String properties and as
                ' Guid.Empty for Guid properties, rather than as Nothing.
                If IsNothing(value) AndAlso pInfo.PropertyType Is GetType(String) Then ' Fall back for setting a string empty for a nothing value
                    pInfo.SetValue(sender, String.Empty)
                ElseIf IsNothing(value) AndAlso pInfo.PropertyType Is GetType(Guid) Then ' Fall back for setting a guid to empty for a nothing value
                    pInfo.SetValue(sender, Guid.Empty)
                Else
                    ' A Boolean value going into a non-Boolean property is kept as a Boolean when
                    ' the property accepts one. Otherwise it is stored as Int16, where CShort(True) is -1, so it is
                    ' mapped to 1: True becomes 1 and False stays 0.
                    If Not IsNothing(value) AndAlso value.GetType() Is GetType(Boolean) AndAlso Not pInfo.PropertyType Is GetType(Boolean) Then
                        Dim tmpBoolean As Boolean = False
                        If ExtendObjects.TryToBoolean(value, tmpBoolean) AndAlso pInfo.PropertyType.IsAssignableFrom(GetType(Boolean)) Then
                            pInfo.SetValue(sender, tmpBoolean)
                        Else
                            Try
                                Dim tmpInt16 As Int16 = CType(value, Int16)
                                If tmpInt16 = -1 Then
                                    tmpInt16 = 1 ' Just a trick. 
                                End If
                                pInfo.SetValue(sender, tmpInt16)
                            Catch ex As Exception
                                Console.Write(ex.Message)
                            End Try
                        End If
                    ElseIf pInfo.PropertyType Is GetType(Boolean) Then
                        Dim tmpBool As Boolean = False
                        If ExtendObjects.TryToBoolean(value, tmpBool) Then
                            pInfo.SetValue(sender, tmpBool)
                        Else
                            Try
                                Dim tmpInt16 As Int16 = CType(value, Int16)
                                If tmpInt16 = -1 Then
                                    tmpInt16 = 1 ' Just a trick. 
                                End If
                                pInfo.SetValue(sender, tmpInt16 <> 0)
                            Catch ex As Exception
                                Console.Write(ex.Message)
                                Throw
                            End Try
                        End If
                    ElseIf Not IsNothing(value) AndAlso value.GetType() Is GetType(String) AndAlso CStr(value).StartsWith("data:", StringComparison.OrdinalIgnoreCase) AndAlso Not IsNothing(pInfo.PropertyType.BaseType) AndAlso pInfo.PropertyType.BaseType Is GetType(Array) Then
                        value = Convert.FromBase64String(Split(CStr(value), ",", -1, CompareMethod.Text)(1))
                        pInfo.SetValue(sender, value)
                    ElseIf Not IsNothing(pInfo.PropertyType.BaseType) AndAlso pInfo.PropertyType.BaseType.Name.Equals("enum", StringComparison.OrdinalIgnoreCase) Then
                        pInfo.SetValue(sender, CInt(value))
                    ElseIf Not IsNothing(pInfo.PropertyType) AndAlso pInfo.PropertyType.Name.Equals("Int16", StringComparison.OrdinalIgnoreCase) Then
                        pInfo.SetValue(sender, CShort(value))
                    ElseIf Not IsNothing(pInfo.PropertyType) AndAlso pInfo.PropertyType.Name.Equals("Int32", StringComparison.OrdinalIgnoreCase) Then
                        pInfo.SetValue(sender, CInt(value))
                    ElseIf Not IsNothing(pInfo.PropertyType) AndAlso pInfo.PropertyType.Name.Equals("int64", StringComparison.OrdinalIgnoreCase) Then
                        pInfo.SetValue(sender, CLng(value))
                    Else
                        ' Conversion runs only when the runtime type differs from the property
                        ' type. A value of the exact type is set as is.
                        If Not IsNothing(value) AndAlso Not value.GetType() Is pInfo.PropertyType Then
                            value = ExtendObjects.TryParseTo(value, pInfo.PropertyType, value, returnError)
                        End If
                        pInfo.SetValue(sender, value)
                    End If
                End If

                Return True
            Catch ex As Exception
                ' Reports as "TypeName.PropertyName: message", using the name as the caller
                ' spelled it.
                returnError = $"{sender.GetType().Name}.{propertyName}: {ex.Message}"
                Return False
            End Try
        End If

        returnError = $"{sender.GetType().Name}.{propertyName}: no Property with Name '{propertyName}' found."
        Return False
    End Function

End Module
