' Sends usage protocol entries to the master-data web service and keeps any entry that cannot be
' sent in an XML file queue, which a five-minute timer replays. AddProtocol either posts an entry
' online or appends it to Protocol.queue under PathBaseData; the first entry that reaches the file
' also starts ProtocolQueueTimer, whose handler feeds each queued entry back through AddProtocol
' with queuing turned off. RegisterAppStart stores a start time that RegisterAppEnd later uses to
' work out the session length. Product protocol entries take a separate path:
' AddProtocolProductAsync runs AddProtocolProduct on its own thread, and that method only sends
' online and never queues.
Option Compare Text

Imports System.Xml.Serialization
Imports System.Xml.Schema


Imports mSecureReaderDataAccess.Items
Imports mSecureReaderDataAccess.Dokumente
Imports veldeDor.Library.mCrypto
Imports veldeDor.Library.mExtenders


Partial Public Class DatasInstance


#Region "Protocol Queue"

    ''' <summary>
    ''' Adds a Protocol entry.
    ''' Adds entry to a queue to make sure the OnPremise server get the information. (in case the webservice is not reachable)
    ''' </summary>
    ''' <param name="type"></param>
    ''' <param name="title"></param>
    ''' <param name="description"></param>
    ''' <param name="dynData1"></param>
    ''' <param name="dynData2"></param>
    ''' <param name="dynData3"></param>
    ''' <UpdateCompleted>11.01.2016</UpdateCompleted>
    Private Function AddProtocol(ByVal type As srStammdaten.clsEnumeratorseProtocol_Type,
                                ByVal methodname As String,
                                ByVal title As String,
                                Optional ByVal description As String = "",
                                Optional ByVal ownerId As String = "",
                                Optional ByVal deviceId As String = "",
                                Optional ByVal searchString As String = "",
                                Optional ByVal dynData1 As String = "",
                                Optional ByVal dynData2 As String = "",
                                Optional ByVal dynData3 As String = "",
                                Optional ByVal dynData4 As String = "",
                                Optional ByVal dynData5 As String = "",
                                Optional ByVal dynData6 As String = "",
                                Optional ByVal dynData7 As String = "",
                                Optional ByVal dynData8 As String = "",
                                Optional ByVal dynData9 As String = "",
                                Optional ByVal dynData10 As String = "",
                                Optional ByVal uiLanguageId As Short = Nothing,
                                Optional ByVal updtime As Date = Nothing,
                                Optional ByVal addToQueueIfNotOnline As Boolean = True _
                                 ) As Boolean

        ' In design mode nothing is sent or queued, and the caller sees False, just as for an
        ' offline send.
        If AppCore.IsInDesignMode Then Return False

        Dim AddOnlineProtokoll As Boolean = False

        ' An omitted uiLanguageId arrives as 0 (Nothing for Short), so it is replaced with the
        ' current UI language.
        If uiLanguageId <= 0 Then
            uiLanguageId = LanguageTools.CurrentLanguageId
        End If

        With Services.Instances(SwitchName)
            ' Both the service instance and AppCore must report online, and protocolizing must be
            ' enabled, before a send is tried. The queue branch further down does not check
            ' ProtocolizingEnabled, so with protocolizing off an entry is still queued when
            ' addToQueueIfNotOnline is True.
            If .IsOnline(False, "") AndAlso AppCore.ProtocolizingEnabled Then
                Try
                    If AppCore.IsOnline(False, "") Then
                        .wsStammdaten.AddProtocol(type, methodname, title, "mSecureReader " & VersionString, description, ownerId, deviceId, searchString,
                                                     dynData1, dynData2, dynData3, dynData4, dynData5,
                                                     dynData6, dynData7, dynData8, dynData9, dynData10,
                                                     uiLanguageId, "", "", updtime)
                        ' Set only after the web call returns without an exception. A failed call
                        ' leaves it False, and the entry goes to the file queue below.
                        AddOnlineProtokoll = True
                    End If
                Catch ex As Exception
                    AppCore.DebugMessage(ex.Message, SwitchName)
                End Try

                ' The debug echo runs whether or not the web call worked. Its own exceptions are
                ' swallowed so logging can never block queuing.
                Try
                    AppCore.DebugMessage("Protocol",
                        String.Format("{2}{0}{3}", vbNewLine, vbTab, title, description)
                    )
                Catch ex As Exception
                End Try
            End If

            ' The queue file is PathBaseData\Protocol\Protocol.queue. The timer handler builds the
            ' same path, so the two must stay in step.
            Dim fiProtocolQueue As New IO.FileInfo(ConcatPath(ConcatPath(PathBaseData, "Protocol"), "Protocol.queue"))
            If Not AddOnlineProtokoll Then
                If addToQueueIfNotOnline Then
                    ' The queue file is read from disk only once, the first time the in-memory
                    ' document is needed. After that, entries are appended in memory and the whole
                    ' document is saved again.
                    If IsNothing(_ProtocolQueue) Then
                        If Not fiProtocolQueue.Directory.Exists Then
                            fiProtocolQueue.Directory.Create()
                        End If

                        If fiProtocolQueue.Exists Then
                            ' The rollover limit is 5 MiB. For example, 6,000,000 bytes /
                            ' 1,048,576 ≈ 5.72, which is at least 5, so that file is moved aside
                            ' before loading.
                            If fiProtocolQueue.Length / 1024 ^ 2 >= 5 Then
                                Try
                                    ' The copy gets six characters of a new GUID before the
                                    ' extension, for example Protocol.xxxxxx.queue. The timer only
                                    ' replays Protocol.queue, so entries in the copy are kept but
                                    ' not resent.
                                    fiProtocolQueue.CopyTo(Replace(fiProtocolQueue.FullName, fiProtocolQueue.Extension, "." & Guid.NewGuid.ToString.Substring(0, 6) & fiProtocolQueue.Extension), True)
                                Catch
                                    ' Passiert halt nicht
                                End Try

                                Try
                                    fiProtocolQueue.Delete()
                                Catch
                                    ' Passiert halt nicht
                                End Try

                                ' FileInfo caches its state, so Refresh is needed for Exists below
                                ' to see that the delete happened.
                                fiProtocolQueue.Refresh()
                            End If
                        End If

                        If fiProtocolQueue.Exists Then
                            Try
                                ' If the file cannot be parsed, an empty ProtocolQueue document
                                ' replaces it. The old contents are then overwritten at the next
                                ' save.
                                ProtocolQueue = XDocument.Load(fiProtocolQueue.FullName)
                            Catch ex As Exception
                                ProtocolQueue = New XDocument(New XDeclaration("1.0", "ISO-8859-1", "yes"),
                                New XElement("ProtocolQueue"))
                            End Try
                        Else
                            ProtocolQueue = New XDocument(New XDeclaration("1.0", "ISO-8859-1", "yes"),
                               New XElement("ProtocolQueue"))
                        End If
                    End If
                    If Not IsNothing(ProtocolQueue) Then
                        ' The stored userId and deviceId come from the current instance, not from
                        ' the ownerId and deviceId arguments. uiLanguageId and updtime are
                        ' likewise the current values. The timer handler reads these element names
                        ' back, so renaming one here breaks replay.
                        Dim addElement As New XElement("Protocol",
                            New XElement("type", CInt(type)),
                            New XElement("methodname", New XCData(methodname)),
                            New XElement("title", New XCData(title)),
                            New XElement("application", New XCData("mSecureReader " & My.Application.Info.Version.ToString)),
                            New XElement("description", New XCData(description)),
                            New XElement("userId", New XCData(Me.UserId(False))),
                            New XElement("deviceId", New XCData(.DeviceId(False))),
                            New XElement("searchString", New XCData(searchString)),
                            New XElement("dynData1", New XCData(dynData1)),
                            New XElement("dynData2", New XCData(dynData2)),
                            New XElement("dynData3", New XCData(dynData3)),
                            New XElement("dynData4", New XCData(dynData4)),
                            New XElement("dynData5", New XCData(dynData5)),
                            New XElement("dynData6", New XCData(dynData6)),
                            New XElement("dynData7", New XCData(dynData7)),
                            New XElement("dynData8", New XCData(dynData8)),
                            New XElement("dynData9", New XCData(dynData9)),
                            New XElement("dynData10", New XCData(dynData10)),
                            New XElement("uiLanguageId", LanguageTools.CurrentLanguageId),
                            New XElement("sessionId", New XCData("")),
                            New XElement("publicationCode", New XCData("")),
                            New XElement("updtime", Date.Now)
                        )

                        ' New entries go under the ProtocolQueue root, which is the only place the
                        ' timer handler looks for Protocol elements.
                        ProtocolQueue.Element("ProtocolQueue").Add(addElement)

                        Try
                            ' The directory is created again in case it was removed after the
                            ' queue was loaded into memory.
                            If Not IsNothing(fiProtocolQueue) AndAlso Not fiProtocolQueue.Directory.Exists Then
                                fiProtocolQueue.Directory.Create()
                            End If

                            ' Each queued entry rewrites the whole document. A save failure is
                            ' only logged, and the entry stays in memory.
                            ProtocolQueue.Save(fiProtocolQueue.FullName)
                        Catch ex As Exception
                            AppCore.DebugMessage(ex.Message, SwitchName)
                        End Try
                    End If
                End If
            End If

            ' Refresh again, because the save above may have just created the file. Without it,
            ' Exists would report the earlier state and the timer would not start.
            fiProtocolQueue.Refresh()
            If fiProtocolQueue.Exists Then
                If IsNothing(ProtocolQueueTimer) Then
                    ' 1000 * 60 * 5 = 300,000 ms, so the queue is retried every five minutes. The
                    ' timer is created only once per instance, and AutoReset keeps it firing.
                    ProtocolQueueTimer = New Timers.Timer(1000 * 60 * 5)
                    With ProtocolQueueTimer
                        .AutoReset = True
                        .Enabled = True
                        .Start()
                    End With
                End If
            End If
        End With

        ' True only when the entry was accepted online. A queued entry still returns False, which
        ' the timer handler relies on to decide whether to remove an entry.
        Return AddOnlineProtokoll
    End Function

    ''' <summary>
    ''' Replays the queued entries. Each one is sent through AddProtocol with queuing off, and only
    ''' entries that were sent are dropped from the document.
    ''' </summary>
    Private Sub ProtocolQueueTimer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles ProtocolQueueTimer.Elapsed
        ' ToList takes a snapshot, so removing elements inside the loop does not disturb the
        ' enumeration.
        For Each queueProtocol In ProtocolQueue.Element("ProtocolQueue").Elements("Protocol").ToList
            Try
                Dim protocoltype As srStammdaten.clsEnumeratorseProtocol_Type = srStammdaten.clsEnumeratorseProtocol_Type.undefined
                ' A missing type element falls back to -1 before the cast to the enum.
                protocoltype = CType(GetElementOrAttributeValue(queueProtocol, "type", -1), srStammdaten.clsEnumeratorseProtocol_Type)

                ' addToQueueIfNotOnline is False so that a failed resend does not append a second
                ' copy. The entry simply stays where it is for the next tick. The stored updtime
                ' is passed on so the server gets the original queue time.
                If AddProtocol(
                    type:=protocoltype,
                    methodname:=GetElementOrAttributeValue(queueProtocol, "methodname", ""),
                    title:=GetElementOrAttributeValue(queueProtocol, "title", ""),
                    description:=GetElementOrAttributeValue(queueProtocol, "description", ""),
                    ownerId:=GetElementOrAttributeValue(queueProtocol, "userId", ""),
                    deviceId:=GetElementOrAttributeValue(queueProtocol, "deviceId", ""),
                    searchString:=GetElementOrAttributeValue(queueProtocol, "searchString", ""),
                    dynData1:=GetElementOrAttributeValue(queueProtocol, "dynData1", ""),
                    dynData2:=GetElementOrAttributeValue(queueProtocol, "dynData2", ""),
                    dynData3:=GetElementOrAttributeValue(queueProtocol, "dynData3", ""),
                    dynData4:=GetElementOrAttributeValue(queueProtocol, "dynData4", ""),
                    dynData5:=GetElementOrAttributeValue(queueProtocol, "dynData5", ""),
                    dynData6:=GetElementOrAttributeValue(queueProtocol, "dynData6", ""),
                    dynData7:=GetElementOrAttributeValue(queueProtocol, "dynData7", ""),
                    dynData8:=GetElementOrAttributeValue(queueProtocol, "dynData8", ""),
                    dynData9:=GetElementOrAttributeValue(queueProtocol, "dynData9", ""),
                    dynData10:=GetElementOrAttributeValue(queueProtocol, "dynData10", ""),
                    uiLanguageId:=GetElementOrAttributeValue(queueProtocol, "uiLanguageId", CShort(0)),
                    updtime:=GetElementOrAttributeValue(queueProtocol, "updtime", Date.Now),
                    addToQueueIfNotOnline:=False) Then
                    ' Removed only after a successful online send.
                    queueProtocol.Remove()
                End If
            Catch ex As Exception
                ' The per-entry Try lets one malformed entry be logged and skipped without
                ' stopping the rest.
                AppCore.DebugMessage(ex.Message, SwitchName)
            End Try
        Next

        Dim fiProtocolQueue As New IO.FileInfo(ConcatPath(ConcatPath(PathBaseData, "Protocol"), "Protocol.queue"))
        Try
            ' Saving after the loop makes the removals permanent. When every entry was sent, the
            ' file remains with an empty root, so it still exists.
            ProtocolQueue.Save(fiProtocolQueue.FullName)
        Catch ex As Exception
            AppCore.DebugMessage(ex.Message, SwitchName)
        End Try
    End Sub

#End Region

#Region "Start | End"

    ''' <summary>
    ''' Set by RegisterAppStart. Until then it holds the default Date, which RegisterAppEnd would
    ''' then use as the session start.
    ''' </summary>
    Public Property StartTimeStamp As Date
        Get
            Return _StartTimeStamp
        End Get
        Set(value As Date)
            _StartTimeStamp = value
        End Set
    End Property

    Public Sub RegisterAppStart(Optional appName As String = "", Optional appVersion As String = "")
        ' The time is taken before anything else so the session length measured in RegisterAppEnd
        ' includes the time spent in this method.
        StartTimeStamp = Date.Now

        Try
            ' Empty name and version fall back to the application's own values. A failure while
            ' reading them is swallowed and leaves the empty string.
            If Len(appName) = 0 Then
                appName = AppTitle
            End If
        Catch
        End Try

        Try
            If Len(appVersion) = 0 Then
                appVersion = Version()._Version.ToString
            End If
        Catch
        End Try

        Dim deviceId As String = ""
        Try
            ' If no device id can be read, the entry is still sent with an empty one.
            deviceId = Services.Instances(SwitchName).DeviceId(False)
        Catch
        End Try

        ' The arguments are positional, so their meaning depends on the AddProtocolAsync parameter
        ' order. The empty strings fill slots so that deviceId lands in the intended position.
        AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.general,
                    "RegisterAppStart",
                    "App Start",
                    appName,
                    "",
                    appVersion,
                    UserId(False),
                    ClientTcpIp("") _
                    , "", "", "", "", "", "" _
                    , deviceId
                )

    End Sub

    ''' <summary>
    ''' Same defaulting as RegisterAppStart. It also records the start time, end time and elapsed
    ''' minutes in the protocol entry.
    ''' </summary>
    Public Sub RegisterAppEnd(Optional appName As String = "", Optional appVersion As String = "")
        Try
            If Len(appName) = 0 Then
                appName = AppTitle
            End If
        Catch
        End Try

        Try
            If Len(appVersion) = 0 Then
                appVersion = Version()._Version.ToString
            End If
        Catch
        End Try

        Dim EndTimeStamp As Date = Date.Now

        Dim TotalMinutes As Double = 0.0
        Try
            ' Example: a start at 10:00 and an end at 11:30 give 90.0. Without a prior
            ' RegisterAppStart, the span is measured from the default Date and is very large.
            TotalMinutes = EndTimeStamp.Subtract(StartTimeStamp).TotalMinutes
        Catch
        End Try

        Dim deviceId As String = ""
        Try
            deviceId = Services.Instances(SwitchName).DeviceId(False)
        Catch
        End Try

        ' The start time, end time and minutes are sent as strings in the current culture's
        ' format, in the positional slots after the client address.
        AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.general,
                    "RegisterAppEnd",
                    "App End",
                    appName,
                    "",
                    appVersion,
                    UserId(False),
                    ClientTcpIp(""),
                     StartTimeStamp.ToString,
                     EndTimeStamp.ToString,
                     TotalMinutes.ToString, "", "", "", deviceId
                    )

    End Sub

#End Region

#Region "ProtocolProductQueue"

    Private WithEvents ProtocolProductQueueTimer As Timers.Timer
    ''' <summary>
    ''' Loaded lazily from PathBaseData\ProtocolProduct\ProtocolProduct.queue on first read. A
    ''' missing or unreadable file gives an empty document with a ProtocolProductQueue root.
    ''' </summary>
    Private Property ProtocolProductQueue As XDocument
        Get
            If IsNothing(_ProtocolProductQueue) Then
                Dim fiProtocolQueue As New IO.FileInfo(ConcatPath(ConcatPath(PathBaseData, "ProtocolProduct"), "ProtocolProduct.queue"))
                If fiProtocolQueue.Exists Then
                    Try
                        ' Assigning through the property stores the document in
                        ' _ProtocolProductQueue, so later reads skip the load.
                        ProtocolProductQueue = XDocument.Load(fiProtocolQueue.FullName)
                    Catch ex As Exception
                        ProtocolProductQueue = New XDocument(New XDeclaration("1.0", "ISO-8859-1", "yes"),
                        New XElement("ProtocolProductQueue"))
                    End Try
                Else
                    ProtocolProductQueue = New XDocument(New XDeclaration("1.0", "ISO-8859-1", "yes"),
                           New XElement("ProtocolProductQueue"))
                End If
            End If

            Return _ProtocolProductQueue
        End Get
        Set(value As XDocument)
            _ProtocolProductQueue = value
        End Set
    End Property

    Private Sub ProtocolProductQueueTimer_Elapsed(ByVal sender As Object, ByVal e As Timers.ElapsedEventArgs) Handles ProtocolProductQueueTimer.Elapsed

    End Sub

#End Region

    ''' <summary>
    ''' Fire-and-forget wrapper: the caller does not wait, and the Boolean result of
    ''' AddProtocolProduct is discarded.
    ''' </summary>
    Public Overloads Sub AddProtocolProductAsync(ByVal type As srStammdaten.clsEnumeratorseProtocolProduct_Type,
                                            ByVal productId As String,
                                            ByVal title As String,
                                            ByVal source As String,
                                            Optional ByVal description As String = "",
                                            Optional ByVal searchString As String = "",
                                            Optional ByVal dynData1 As String = "",
                                            Optional ByVal dynData2 As String = "",
                                            Optional ByVal dynData3 As String = "",
                                            Optional ByVal dynData4 As String = "",
                                            Optional ByVal dynData5 As String = "",
                                            Optional ByVal dynData6 As String = "",
                                            Optional ByVal dynData7 As String = "",
                                            Optional ByVal dynData8 As String = "",
                                            Optional ByVal dynData9 As String = "",
                                            Optional ByVal dynData10 As String = "",
                                            Optional uiLanguageId As Short = Nothing,
                                            Optional ByVal externalId As String = "",
                                            Optional ByVal updtime As Date = Nothing,
                                                  Optional ByVal addToQueueIfNotOnline As Boolean = True
                                        )

        ' Every call starts its own thread, which captures all arguments in the lambda.
        Dim thread As New Threading.Thread(
                    Sub()
                        AddProtocolProduct(
                    type,
                    productId,
                    title,
                    source,
                    description,
                    searchString,
                    dynData1,
                    dynData2,
                    dynData3,
                    dynData4,
                    dynData5,
                    dynData6,
                    dynData7,
                    dynData8,
                    dynData9,
                    dynData10,
                    uiLanguageId,
                    externalId,
                    updtime,
                    addToQueueIfNotOnline)
                    End Sub)
        ' The thread name makes these workers easy to pick out in a debugger.
        thread.Name = "AddProtocolProduct"
        ' A new Thread is a foreground thread by default, so a pending send can keep the process
        ' alive until it finishes.
        thread.Start()
    End Sub

    ''' <summary>
    ''' Adds a ProtocolProduct entry.
    ''' </summary>
    ''' <param name="type"></param>
    ''' <param name="title"></param>
    ''' <param name="description"></param>
    ''' <param name="dynData1"></param>
    ''' <param name="dynData2"></param>
    ''' <param name="dynData3"></param>
    ''' <UpdateCompleted>11.01.2016</UpdateCompleted>
    Private Function AddProtocolProduct(
                                                ByVal type As srStammdaten.clsEnumeratorseProtocolProduct_Type,
                                                ByVal productId As String,
                                                ByVal title As String,
                                                ByVal source As String,
                                                Optional ByVal description As String = "",
                                                Optional ByVal searchString As String = "",
                                                Optional ByVal dynData1 As String = "",
                                                Optional ByVal dynData2 As String = "",
                                                Optional ByVal dynData3 As String = "",
                                                Optional ByVal dynData4 As String = "",
                                                Optional ByVal dynData5 As String = "",
                                                Optional ByVal dynData6 As String = "",
                                                Optional ByVal dynData7 As String = "",
                                                Optional ByVal dynData8 As String = "",
                                                Optional ByVal dynData9 As String = "",
                                                Optional ByVal dynData10 As String = "",
                                                Optional uiLanguageId As Short = Nothing,
                                                Optional ByVal externalId As String = "",
                                                Optional ByVal updtime As Date = Nothing,
                                                  Optional ByVal addToQueueIfNotOnline As Boolean = True
                                        ) As Boolean

        ' Unlike AddProtocol, this returns early when protocolizing is disabled. It has no file
        ' queue, so addToQueueIfNotOnline has no effect here.
        If AppCore.IsInDesignMode Then Return False

        If Not AppCore.ProtocolizingEnabled Then Return False

        If uiLanguageId <= 0 Then
            uiLanguageId = LanguageTools.CurrentLanguageId
        End If

        Dim AddOnlineProtokoll As Boolean = False

        Dim sDeviceId As String = String.Empty
        Dim sCurrentPublicationId As String = String.Empty
        ' Holds the product's file revision number. It stays 0 if the license lookup or the
        ' revision read fails.
        Dim OuputDataFile_SIGNUM_DEC As Decimal = 0

        ' Each lookup below sits in its own Try, so a failing value keeps its empty or zero
        ' default and the send still goes ahead.
        With Services.Instances(SwitchName)
            Try
                sDeviceId = .DeviceId(False)
            Catch
            End Try

            Try
                sCurrentPublicationId = .CurrentPublicationId
            Catch
            End Try

            Try
                OuputDataFile_SIGNUM_DEC = LicenseObjectProduct(productId, "").GetSrdFileRevisionNr(LicenseItemProdukt.ePathType.notAvailable)
            Catch ex As Exception
            End Try
            ' A Date is never Nothing once boxed, so in practice only the year check matters. The
            ' default value has year 1, so it is replaced with the current time.
            If IsNothing(updtime) OrElse updtime.Year <= 1901 Then
                updtime = Date.Now
            End If
        End With

        With Services.Instances(SwitchName)
            ' Product entries are sent only when both the service instance and AppCore report
            ' online. Otherwise the method returns False and the entry is not kept.
            If .IsOnline(False, "") AndAlso AppCore.ProtocolizingEnabled Then
                Try
                    If AppCore.IsOnline(False, "") Then
                        ' The application field joins the version and the device id with a
                        ' semicolon. The OS platform, name and version come from My.Computer.Info,
                        ' and the revision number is sent as text.
                        .wsStammdaten.AddProtocolProduct(type,
                                          title,
                                          description,
                                          productId,
                                          UserId(False),
                                          sCurrentPublicationId,
                                          uiLanguageId,
                                          source,
                                          "mSecureReader " & VersionString & ";" & sDeviceId,
                                          My.Computer.Info.OSPlatform,
                                          My.Computer.Info.OSFullName,
                                          My.Computer.Info.OSVersion,
                                          CStr(OuputDataFile_SIGNUM_DEC),
                                          dynData1,
                                          dynData2,
                                          dynData3,
                                          dynData4,
                                          dynData5,
                                          dynData6,
                                          dynData7,
                                          dynData8,
                                          dynData9,
                                          dynData10,
                                          externalId,
                                          My.Application.Info.ProductName & " " & VersionString,
                                          AppCore.SessionId,
                                          updtime
                                                )
                    End If
                    ' Set whenever the block finishes without an exception, including when the
                    ' inner AppCore.IsOnline check skipped the call.
                    AddOnlineProtokoll = True
                Catch ex As Exception
                    AppCore.DebugMessage(ex.Message, SwitchName)
                End Try

                Try
                    ' The title and description are echoed to the debug log on a new line with a
                    ' tab. A failure here is ignored.
                    AppCore.DebugMessage("ProtocolProduct",
                        String.Format("{2}{0}{3}", vbNewLine, vbTab, title, description)
                    )
                Catch ex As Exception
                End Try
            End If
        End With

        ' True means the entry went online, or at least no exception occurred. False covers design
        ' mode, disabled protocolizing, offline and failed calls.
        Return AddOnlineProtokoll
    End Function


End Class
