' Extension methods over sequences: Guid and string list conversion, counting and emptiness probes
' that walk a non-generic enumerator, set-style comparisons, a random pick, paging with ByRef
' counters, $[key] placeholder replacement and copies between immutable and mutable collections.
' ContainsAny and the ContainsAll variants use IsEmpty, and Paging uses Count2, so their null and
' empty rules carry over. Several methods enumerate an argument more than once, so a lazy sequence
' runs again on each pass. Option Compare Text makes string = and <> in this file
' case-insensitive.
Option Compare Text
Option Explicit On
Option Infer On

Imports System.Runtime.CompilerServices
Imports System.Collections.Immutable

Public Module ExtendEnumerables
    ''' <summary>
    ''' Adapts a non-generic enumerator to IEnumerator(Of T); MoveNext and Reset go straight to the
    ''' wrapped enumerator, and Dispose leaves it untouched.
    ''' </summary>
    Public Class CastEnumerator(Of T)
        Implements IEnumerator(Of T)

        Private ReadOnly enumerator As IEnumerator

        Public Sub New(ByVal enumerator As IEnumerator)
            Me.enumerator = enumerator
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            Return enumerator.MoveNext()
        End Function

        Public Sub Reset() Implements IEnumerator.Reset
            enumerator.Reset()
        End Sub

        Public ReadOnly Property Current As T Implements IEnumerator(Of T).Current
            Get
                ' The Object is converted to T on each read, so an element of another type throws
                ' here rather than in MoveNext.
                Return enumerator.Current
            End Get
        End Property

        Private ReadOnly Property System_Collections_IEnumerator_Current As Object Implements IEnumerator.Current
            Get
                Return Current
            End Get
        End Property
    End Class

#Region "Extends: Lists to String"

    <Extension()>
    Public Function ToListOfString(ByVal sender As List(Of Guid)) As List(Of String)
        ' Nothing yields an empty list, not Nothing.
        If IsNothing(sender) Then
            Return New List(Of String)
        End If

        Dim outList As ImmutableList(Of String).Builder = ImmutableList.CreateBuilder(Of String)
        For Each item As Guid In sender
            outList.Add(item.ToString)
        Next

        ' ToList copies the builder's items into a new List before Finally clears the builder, so
        ' the returned list keeps them.
        Try
            Return outList.ToList
        Catch ex As Exception
            Return Nothing
        Finally
            outList.Clear()
            outList = Nothing
        End Try
    End Function

    <Extension()>
    Public Function ToListOfGuid(ByVal sender As List(Of String)) As List(Of Guid)
        If IsNothing(sender) Then
            Return New List(Of Guid)
        End If

        Dim outList As ImmutableList(Of Guid).Builder = ImmutableList.CreateBuilder(Of Guid)
        For Each item As String In sender
            outList.Add(item.ToGuid(Nothing))
        Next

        Try
            Return outList.ToList
        Catch ex As Exception
            Return Nothing
        Finally
            outList.Clear()
            outList = Nothing
        End Try
    End Function

    <Extension()>
    Public Function ToSplittedString(Of T)(ByVal sender As IEnumerable(Of T), Optional ByVal splitString As String = ";") As String
        If IsNothing(sender) Then
            Return String.Empty
        End If

        ' String.Join calls ToString on each element, with ";" as the default separator; Nothing
        ' elements become empty entries.
        Return String.Join(splitString, sender)
    End Function

#End Region

    <Extension()>
    Public Function Cast(Of T)(ByVal sender As IEnumerator) As IEnumerable(Of T)
        If IsNothing(sender) Then
            Return New List(Of T)
        End If

        ' Reads eagerly from the enumerator's current position to its end, so elements already
        ' passed are left out and the enumerator ends exhausted; an element not convertible to T
        ' throws InvalidCastException.
        Dim outList As New List(Of T)

        While sender.MoveNext()
            outList.Add(CType(sender.Current, T))
        End While

        Return outList
    End Function

    <Extension()>
    Public Function Count2(ByVal sender As System.Collections.IEnumerable) As Integer
        ' The type argument plays no part in counting, so Object is passed.
        Return Count2(Of Object)(sender)
    End Function

    <Extension()>
    Public Function Count2(Of T)(ByVal sender As System.Collections.IEnumerable) As Integer
        If IsNothing(sender) Then
            Return 0
        End If

        ' Counting walks every element, even for lists and arrays, so cost grows with length and a
        ' lazy sequence runs in full.
        Dim e As IEnumerator = sender.GetEnumerator()
        Dim i As Integer = 0

        While e.MoveNext()
            i += 1
        End While

        Return i
    End Function

#Region "Extends: Boolearn"

    ''' <summary>
    ''' prüft ob ein object leer
    ''' </summary>
    <Extension()>
    Public Function IsEmpty(Of T)(ByVal sender As System.Collections.IEnumerable) As Boolean
        If IsNothing(sender) Then
            Return True
        End If

        ' Only the first element is requested. If GetEnumerator or MoveNext throws, Resume Next
        ' skips the Return and the function ends with its default False, so a failing sequence
        ' counts as non-empty.
        On Error Resume Next

        Return Not sender.GetEnumerator().MoveNext()
    End Function
    <Extension()>
    Public Function IsEmpty(ByVal sender As System.Collections.IEnumerable) As Boolean
        Return IsEmpty(Of Object)(sender)
    End Function

    ''' <summary>
    ''' prüft ob nur eine instanz im Array ist
    ''' </summary>
    <Extension()>
    Public Function IsSingle(Of T)(ByVal sender As System.Collections.IEnumerable) As Boolean
        If IsNothing(sender) Then
            Return False
        End If

        Dim e As System.Collections.IEnumerator = sender.GetEnumerator()

        ' Exactly one element means the first MoveNext succeeds and the second fails; Nothing or
        ' empty gives False.
        If Not e.MoveNext() Then
            Return False
        End If

        Return Not e.MoveNext()
    End Function

    ''' <summary>
    ''' prüft ob mehrer instanzen im Array sind 
    ''' </summary>
    <Extension()>
    Public Function IsMultiple(Of T)(ByVal sender As System.Collections.IEnumerable) As Boolean
        If IsNothing(sender) Then
            Return False
        End If

        Dim e As System.Collections.IEnumerator = sender.GetEnumerator()

        If Not e.MoveNext() Then
            Return False
        End If

        ' True once a second element exists; the rest of the sequence is never read.
        Return e.MoveNext()
    End Function

#End Region

#Region "Extends: ContainsAny"

    <Extension()>
    Public Function ContainsAny(Of T)(ByVal sender As IEnumerable(Of T), second As IEnumerable(Of T)) As Boolean
        ' Either side Nothing or empty gives False before Intersect, with its default equality
        ' comparer, is built; Any stops at the first shared element.
        If IsNothing(sender) OrElse sender.IsEmpty(Of T)() Then
            Return False
        ElseIf IsNothing(second) OrElse second.IsEmpty(Of T)() Then
            Return False
        End If

        'HINT: From https://stackoverflow.com/questions/26024911/check-if-two-lists-contains-same-values-regardless-of-order

        Return sender.Intersect(second).Any()
    End Function

#End Region

#Region "Extends: ContainsAll"

    ''' <summary>
    ''' Prüfe ob zwei enumerables identisch sind, egal ob Sender Second enthält oder second Sender
    ''' </summary>
    <Extension()>
    Public Function ContainsAll(ByVal sender As IEnumerable(Of String), second As IEnumerable(Of String)) As Boolean
        ' The same reference short-circuits to True; otherwise counts must match, but duplicates
        ' are not paired one to one, so {"a","a","b"} and {"a","b","b"} pass.
        If IsNothing(sender) OrElse sender.IsEmpty(Of String)() Then
            Return False
        ElseIf IsNothing(second) OrElse second.IsEmpty(Of String)() Then
            Return False
        ElseIf sender Is second Then
            Return True
        ElseIf sender.Count <> second.Count Then
            Return False
        End If

        'HINT: From https://stackoverflow.com/questions/26024911/check-if-two-lists-contains-same-values-regardless-of-order

        Return sender.All(Function(item As String)
                              ' Each item must equal some item on the other side, in both
                              ' directions; under Option Compare Text "A" equals "a".
                              Return (second.Any(Function(n As String) n = item))
                          End Function) AndAlso
               second.All(Function(item As String)
                              Return (sender.Any(Function(n As String) n = item))
                          End Function)
    End Function

    ''' <summary>
    ''' Prüfe ob zwei enumerables identisch sind, egal ob Sender Second enthält oder second Sender
    ''' </summary>
    <Extension()>
    Public Function ContainsAll(Of T)(ByVal sender As IEnumerable(Of T), ByVal second As IEnumerable(Of T)) As Boolean
        ' True when one side's distinct elements all occur in the other, in either direction:
        ' {1,2,3} and {1,2} give True because second.Except(sender) is empty. Counts and
        ' duplicates play no part.
        If IsNothing(sender) OrElse sender.IsEmpty(Of T)() Then
            Return False
        ElseIf IsNothing(second) OrElse second.IsEmpty(Of T)() Then
            Return False
        ElseIf sender Is second Then
            Return True
        End If

        'HINT: From https://stackoverflow.com/questions/26024911/check-if-two-lists-contains-same-values-regardless-of-order

        Return second.Except(sender).IsEmpty(Of T)() OrElse sender.Except(second).IsEmpty(Of T)()
    End Function

    ''' <summary>
    ''' Prüfe ob zwei enumerables identisch sind, egal ob Sender Second enthält oder second Sender
    ''' </summary>
    <Extension()>
    Public Function ContainsAllExact(Of T)(ByVal sender As IEnumerable(Of T), ByVal second As IEnumerable(Of T)) As Boolean
        If IsNothing(sender) OrElse sender.IsEmpty(Of T)() Then
            Return False
        ElseIf IsNothing(second) OrElse second.IsEmpty(Of T)() Then
            Return False
        ElseIf sender Is second Then
            Return True
        End If

        'HINT: From https://stackoverflow.com/questions/26024911/check-if-two-lists-contains-same-values-regardless-of-order

        Dim noSecond As IEnumerable(Of T) = sender.Except(second)
        ' Both differences must be empty, so the sides hold the same distinct elements; order and
        ' repeats are ignored, so {1,1,2} and {2,1} give True. Except runs lazily inside IsEmpty.
        Dim noSender As IEnumerable(Of T) = second.Except(sender)
        Return noSecond.IsEmpty(Of T)() AndAlso noSender.IsEmpty(Of T)()
    End Function

#End Region

#Region "Extends: Random"

    <Extension()>
    Public Function Random(Of T)(sender As IEnumerable(Of T), Optional ByVal excludes As List(Of String) = Nothing, Optional ByVal excludePropertyName As String = "") As T
        Dim getList As List(Of T) = Nothing

        ' Filtering needs a non-empty excludes list and a property name; otherwise every element
        ' is a candidate.
        If Not IsNothing(excludes) AndAlso
           Not excludes.IsEmpty(Of Object)() AndAlso
           Len(excludePropertyName) > 0 Then

            getList = (From n In sender
                       Where excludes.Any(Function(m As String)
                                              ' An element is dropped when the value from
                                              ' GetPropertyValue equals any exclude, ignoring
                                              ' case.
                                              Return m.Equals(n.GetPropertyValue(excludePropertyName, Guid.NewGuid.ToString), StringComparison.OrdinalIgnoreCase)
                                          End Function) = False
                       Select n).ToList
        Else
            getList = sender.ToList
        End If

        Dim r As New Random
        ' Next(0, Count) picks 0 to Count-1; with no candidates it returns 0 and Item(0) throws
        ' ArgumentOutOfRangeException.
        Dim i As Integer = r.Next(0, getList.Count)

        Return getList.Item(i)
    End Function

#End Region

#Region "Extends: Paging"

    <Extension()>
    Public Function Paging(Of T)(ByVal sender As IEnumerable(Of T), ByVal pageSize As Integer, ByRef currentPage As Integer, Optional ByRef returnCountInPage As Integer = 0, Optional ByRef returnCountTotal As Integer = 0, Optional ByRef returnCountPagesTotal As Integer = 0) As IEnumerable(Of T)
        ' Nothing comes back as is and the ByRef values stay untouched.
        If IsNothing(sender) Then
            Return sender
        End If

        Dim outList As IEnumerable(Of T) = sender
        Dim getCount As Integer = 0

        ' A positive returnCountTotal on entry is taken as the total without counting, and the
        ' total is written back either way.
        If returnCountTotal > 0 Then
            getCount = returnCountTotal
        Else
            getCount = sender.Count2(Of T)()
        End If
        returnCountTotal = getCount

        Dim skip As Integer = 0
        Dim take As Integer = getCount

        ' Pages are 1-based; zero or negative becomes page 1.
        If currentPage <= 0 Then
            currentPage = 1
        End If

        ' VB "/" divides as Double. A page past the last page is pulled back to
        ' Ceiling(total/pageSize), but never below 1. For example, 30 items with pageSize 10 and
        ' page 7 give page 3.
        If pageSize > 0 AndAlso
           currentPage > 1 AndAlso
           Math.Ceiling(returnCountTotal / pageSize) < currentPage Then

            currentPage = CInt(Math.Ceiling(returnCountTotal / pageSize))
            If currentPage <= 0 Then
                currentPage = 1
            End If
        End If

        If pageSize > 0 AndAlso
           returnCountTotal > 0 Then

            ' The page count is the ceiling of total/pageSize. CInt rounds halves to even, which
            ' the difference test absorbs: 25/10 = 2.5 rounds to 2, leaves 0.5 and gives 3; 35/10
            ' = 3.5 rounds to 4, leaves -0.5 and gives 4.
            If returnCountTotal <= pageSize Then
                returnCountPagesTotal = 1
            ElseIf (returnCountTotal / pageSize) - CInt(returnCountTotal / pageSize) > 0 Then
                returnCountPagesTotal = CInt(returnCountTotal / pageSize) + 1
            Else
                returnCountPagesTotal = CInt(returnCountTotal / pageSize)
            End If

            skip = 0
            take = getCount

            If currentPage > 1 Then
                skip = (pageSize * (currentPage - 1))
            End If

            ' The last page takes only what remains: 25 items, pageSize 10, page 3 give skip 20
            ' and take 5.
            If (skip + pageSize) < getCount Then
                take = pageSize
            Else
                take = getCount - skip
            End If

            outList = outList.Skip(skip).Take(take)
            ' The page is counted by enumerating it, so returnCountInPage reflects what Skip and
            ' Take produced.
            getCount = outList.Count2(Of T)()
            returnCountInPage = getCount
        Else
            ' Without a positive pageSize, or with no items, the whole sequence is one page, or
            ' zero pages when empty.
            getCount = returnCountTotal
            returnCountInPage = returnCountTotal
            If returnCountInPage > 0 Then
                returnCountPagesTotal = 1
            Else
                returnCountPagesTotal = 0
            End If
        End If

        Return outList
    End Function

#End Region

#Region "Extends: Replace Placeholders"

    <Extension()>
    Public Function ReplacePlaceholders(ByVal sender As IEnumerable(Of KeyValuePair(Of String, String)), ByVal data As String) As String
        ' data must not be Nothing; text without "$[" returns unchanged without reading the pairs.
        If Not data.Contains("$[") Then
            Return data
        End If

        For Each item As KeyValuePair(Of String, String) In sender
            If IsNothing(item) OrElse IsNothing(item.Key) Then
                Continue For
            End If

            ' Pairs apply in order to the already-replaced text, so a value holding a placeholder
            ' can be filled by a later pair. The presence test lowercases both sides; Replace then
            ' searches for the lowercased placeholder with its default binary comparison.
            If data.ToLower.Contains("$[" & item.Key.ToLower & "]") Then
                data = Replace(data, "$[" & item.Key.ToLower & "]", item.Value)
            End If

            ' A key that is itself a placeholder ("$[name]") is replaced as it stands; a bare key
            ' ("name") only inside "$[...]", so "username" stays as it is.
            If item.Key.StartsWith("$[") AndAlso data.ToLower.Contains(item.Key.ToLower) Then
                data = Replace(data, item.Key.ToLower, item.Value)
            End If
        Next

        Return data
    End Function

#End Region


#Region "Extends: Immutable list Dictionary"

    ''' <summary>
    ''' Konvertiert ein unveränderbares Dictionary von Listen in ein veränderbares Dictionary von Listen
    ''' https://learn.microsoft.com/de-de/dotnet/api/system.collections.generic.list-1?view=net-7.0
    ''' </summary>
    <Extension()>
    Public Function UnImmutable(Of TKey, TValue)(ByVal sender As ImmutableDictionary(Of TKey, ImmutableList(Of TValue))) As Dictionary(Of TKey, List(Of TValue))
        If IsNothing(sender) Then
            Return Nothing
        End If

        ' The new dictionary uses the default key comparer, and each list is a fresh copy, so
        ' changes to it do not reach the source.
        Dim outDic As New Dictionary(Of TKey, List(Of TValue))

        For Each item As KeyValuePair(Of TKey, ImmutableList(Of TValue)) In sender
            outDic.Add(item.Key, item.Value.ToList)
        Next

        Return outDic
    End Function

    ''' <summary>
    ''' Erstellt eine unveränderbare Kopie eines Dictionaries von unveränderbaren Listen
    ''' https://learn.microsoft.com/de-de/dotnet/api/system.collections.generic.list-1?view=net-7.0
    ''' </summary>
    <Extension()>
    Public Function ToImmutable(Of TKey, TValue)(ByVal sender As ImmutableDictionary(Of TKey, ImmutableList(Of TValue))) As ImmutableDictionary(Of TKey, ImmutableList(Of TValue))
        If IsNothing(sender) Then
            Return Nothing
        End If

        Dim outDic As ImmutableDictionary(Of TKey, ImmutableList(Of TValue)).Builder = ImmutableDictionary.CreateBuilder(Of TKey, ImmutableList(Of TValue))

        For Each item As KeyValuePair(Of TKey, ImmutableList(Of TValue)) In sender
            outDic.Add(item.Key, ImmutableList.CreateRange(item.Value))
        Next

        ' CreateRange copied each list; Finally clears the builder only after ToImmutable has
        ' produced the result, and the trailing Nothing is reached only if ToImmutable throws.
        Try
            Return outDic.ToImmutable
        Catch ex As Exception

        Finally
            outDic.Clear()
            outDic = Nothing
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Konvertiert eine veränderbare Liste in eine unveränderbare Liste
    ''' https://learn.microsoft.com/de-de/dotnet/api/system.collections.generic.list-1?view=net-7.0
    ''' </summary>
    <Extension()>
    Public Function ToImmutable(Of TValue)(ByVal sender As IEnumerable(Of TValue)) As ImmutableList(Of TValue)
        If IsNothing(sender) Then
            Return Nothing
        End If

        ' ToList materializes the sequence once before CreateRange copies it.
        Return ImmutableList.CreateRange(sender.ToList)
    End Function

#End Region

End Module
