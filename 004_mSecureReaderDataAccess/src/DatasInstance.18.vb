' Keeps licensed product documents (encrypted .V2.srd files) in step with the license list,
' resolves where each product's document lives, opens documents on a background thread and imports
' single .srd files into the local and central document folders. Synchronisation walks the
' products reported as needing attention and downloads, deletes or leaves each document, reporting
' every step through DocumentsSynchProgressChanged. Opening forwards a product item's load events
' as this instance's own events, and only while the open call runs. Import first unpacks and
' checks the file's metadata, content and checksum, logs the outcome, and only then copies the
' file and its metadata file into the target folders.
Option Compare Text

Imports System.IO
Imports mEnvironment
Imports mSecureReaderDataAccess.DataClasses
Imports mSecureReaderDataAccess.srStammdaten
Imports mSecureReaderDataAccess.srVariable
Imports Newtonsoft.Json.Linq
Imports OpenXmlPackaging
Imports veldeDor.Library.mCrypto
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mZIP

Partial Public Class DatasInstance

  ''' <summary>
  ''' Walks the license products that need an update and, for each one, either downloads its
  ''' documents, deletes them when the license is gone, or reports it as unchanged. Each branch
  ''' raises a start event and a finished event carrying a status text built from the matching
  ''' pattern.
  ''' </summary>
  Public Sub SynchronizeDocuments(syncFilesLocal As Boolean, syncFilesCentral As Boolean, Optional deleteUnusedSrdsLocal As Boolean = False, Optional deleteUnusedSrdsCentral As Boolean = False, Optional ignoreUnchangedDocs As Boolean = True, Optional userState As Object = Nothing)
    Dim licObjInst = Datas.Instances(SwitchName)
    Dim prods = licObjInst.LicenseObjectsProductNeedUpdate(False).ToList

    ' By default only products whose LicenseStatus is True are kept, so products without an active
    ' license are skipped.
    If ignoreUnchangedDocs Then
      prods = (prods.Where(Function(p) p.LicenseStatus = True)).ToList
    End If

    ' syncedBytes counts products, not bytes, and is the running position passed to the progress
    ' events; syncedFiles counts products since the last batch event.
    Dim syncedBytes As Long, syncedFiles As Integer = 0
    Dim totalFiles = prods.Count2
    ' Iterates a copy of the list, so the loop does not depend on changes made to prods while
    ' products are processed.
    For Each buchlizenz In prods.ToList
      syncedBytes += 1
      With buchlizenz
        If .NeedUpdate Then
          RaiseEvent DocumentsSynchProgressChanged(buchlizenz, buchlizenz.ReplaceLicensePlaceholders(ProductSyncStatusPatternDownload), 0, syncedBytes, totalFiles, True, False, False, userState)
          buchlizenz.DownloadSrds(syncFilesLocal, syncFilesCentral, "", "", "", userState)
          RaiseEvent DocumentsSynchProgressChanged(buchlizenz, buchlizenz.ReplaceLicensePlaceholders(ProductSyncStatusPatternOK), 0, syncedBytes, totalFiles, False, True, False, userState)
        ElseIf Not .hasLicense Then
          RaiseEvent DocumentsSynchProgressChanged(buchlizenz, buchlizenz.ReplaceLicensePlaceholders(ProductSyncStatusPatternDelete), 0, syncedBytes, totalFiles, True, False, False, userState)
          buchlizenz.DeleteSrds(deleteUnusedSrdsLocal, deleteUnusedSrdsCentral, "")
          RaiseEvent DocumentsSynchProgressChanged(buchlizenz, buchlizenz.ReplaceLicensePlaceholders(ProductSyncStatusPatternOK), 0, syncedBytes, totalFiles, False, True, False, userState)
        Else
          RaiseEvent DocumentsSynchProgressChanged(buchlizenz, buchlizenz.ReplaceLicensePlaceholders(ProductSyncStatusPatternUnchangedAndOK), 0, syncedBytes, totalFiles, False, True, False, userState)
        End If
        syncedFiles += 1
        ' Raises an extra event after each batch of about five percent of the products; for
        ' example 200 products give CInt(10) = 10, so one batch event every ten products. With
        ' fewer than 10 products the threshold rounds to 0 and fires after every product.
        If syncedFiles >= CInt(totalFiles / 100 * 5) Then
          RaiseEvent DocumentsSynchProgressChanged(buchlizenz, buchlizenz.ReplaceLicensePlaceholders(ProductSyncStatusPatternOK), 0, syncedBytes, totalFiles, True, True, False, userState)
          syncedFiles = 0
        End If
      End With
    Next
    ' Closing event with no product and the completed flag set; the processed count is passed as
    ' both position and total so listeners can show 100 percent.
    RaiseEvent DocumentsSynchProgressChanged(Nothing, "", 0, syncedBytes, syncedBytes, False, False, True, userState)
  End Sub


  ''' <summary>
  ''' Full path of the product's document below the local documents root, or an empty string if it
  ''' cannot be built.
  ''' </summary>
  Public Function TryGetDocumentFilenameLocal(prod As JToken, Optional ByRef returnPath As String = "", Optional ByRef returnFile As String = "") As String
    Return TryGetDocumentFilename(prod, ePathType.local, returnPath, returnFile)
  End Function

  ''' <summary>
  ''' Same as the local variant, but resolved below the central documents root.
  ''' </summary>
  Public Function TryGetDocumentFilenameCentral(prod As JToken, Optional ByRef returnPath As String = "", Optional ByRef returnFile As String = "") As String
    Return TryGetDocumentFilename(prod, ePathType.central, returnPath, returnFile)
  End Function

  ''' <summary>
  ''' Builds the document's file name from the product's JSON, preferring the current fields and
  ''' falling back to the Orig_ fields, and then appends the switch name before the .V2.srd suffix.
  ''' The ByRef outputs receive the relative folder and the file name, and the function returns the
  ''' full path.
  ''' </summary>
  Private Function TryGetDocumentFilename(prod As JToken, type As ePathType, Optional ByRef returnPath As String = "", Optional ByRef returnFile As String = "") As String
    Dim file As FileInfo = Nothing
    Dim ret = String.Empty
    Try
      Dim path = String.Empty
      ' Each field is read in its own Try, so a lookup that throws only leaves that value empty
      ' and writes the message to the console.
      Try
        If Not IsNothing(prod("Dateipfad")) Then
          path = prod("Dateipfad").TryGetValue("")
        Else
          path = prod("Orig_Dateipfad").TryGetValue("")
        End If
      Catch ex As Exception
        Console.Write(ex.Message)
      End Try
      Dim orgfile = String.Empty
      Try
        If Not IsNothing(prod("Dateiname")) Then
          orgfile = prod("Dateiname").TryGetValue("")
        Else
          orgfile = prod("Orig_Dateiname").TryGetValue("")
        End If
      Catch ex As Exception
        Console.Write(ex.Message)
      End Try
      Dim orgExt = String.Empty
      Try
        If Not IsNothing(prod("Dateierweiterung_Original")) Then
          orgExt = prod("Dateierweiterung_Original").TryGetValue("")
        Else
          ' Without an explicit extension field, the text after the last dot of the file name is
          ' used, e.g. "Buch.pdf" gives "pdf".
          orgExt = Split(orgfile, ".").LastOrDefault
        End If
      Catch ex As Exception
        Console.Write(ex.Message)
      End Try


      Dim switch = SwitchNameFromLicense
      ' Forward slashes in the stored path are turned into backslashes before the path is joined
      ' to the documents root.
      returnPath = path.Replace("/", "\")
      ' Names that are already .V2.srd files get the switch name inserted before the suffix unless
      ' it is already there; other names have their extension replaced, e.g. "Buch.pdf" with
      ' switch "ABC" becomes "Buch.ABC.V2.srd". Replace acts on every occurrence of the extension
      ' text, not only on the end of the name.
      If orgfile.EndsWith(".V2.srd", StringComparison.OrdinalIgnoreCase) Then
        If orgfile.EndsWith(switch & ".V2.srd", StringComparison.OrdinalIgnoreCase) Then
          returnFile = orgfile
        Else
          returnFile = Replace(orgfile, ".V2.srd", switch & ".V2.srd")
        End If
      Else
        returnFile = Replace(orgfile, orgExt, switch & ".V2.srd")
      End If
      If type = ePathType.central Then
        file = New FileInfo(PathDocumentsCentral.ConcatPath(returnPath).ConcatPath(returnFile))
      Else
        file = New FileInfo(PathDocumentsLocal.ConcatPath(returnPath).ConcatPath(returnFile))
      End If
    Catch
      ' Any failure while the name is built makes the function return an empty string, though
      ' returnPath and returnFile may already be set.
      file = Nothing
    End Try

    If Not IsNothing(file) Then
      ret = file.FullName
    End If
    Return ret
  End Function

  ''' <summary>
  ''' opens a ProductDocument
  ''' </summary>
  ''' <param name="productItem">the ProductItem to be opened</param>
  Public Sub OpenDocumentAsync(productItem As Items.LicenseItemProdukt, Optional userState As Object = Nothing)
    ' Runs OpenDocument on a dedicated thread, so the caller returns at once and gets the result
    ' only through the LoadDocumentCompleted and LoadDocumentStatusChanged events; the returned
    ' bytes are discarded.
    Dim th As New Threading.Thread(New Threading.ThreadStart(
      Sub()
        Try
          OpenDocument(productItem, userState)
        Catch ex As Exception
          ' Exceptions on the worker thread are turned into a failed LoadDocumentCompleted event
          ' instead of leaving the thread unhandled.
          RaiseEvent LoadDocumentCompleted(False, Nothing, Nothing, "Could not extract File: " & ex.Message, userState)
        End Try
      End Sub))
    ' The thread name carries the product's short title, so each open can be told apart while
    ' debugging.
    th.Name = "OpenDocument(" & productItem.TitleShort & ")"
    th.Start()
  End Sub

  ''' <summary>
  ''' opens a ProductDocument
  ''' </summary>
  ''' <param name="productItem">the ProductItem to be opened</param>
  Private Function OpenDocument(productItem As Items.LicenseItemProdukt, Optional userState As Object = Nothing) As Byte()
    ' The item's events are subscribed only for this call and removed in Finally, so repeated
    ' opens of the same item do not stack handlers or raise duplicate events. On an exception the
    ' function returns Nothing after raising a failed completion event.
    Try
      AddHandler productItem.LoadDocumentStatusChanged, AddressOf productItem_LoadDocumentStatusChanged
      AddHandler productItem.LoadDocumentCompleted, AddressOf productItem_LoadDocumentCompleted
      Return productItem.OpenDocument(userState)
    Catch ex As Exception
      RaiseEvent LoadDocumentCompleted(False, Nothing, Nothing, "Could not extract File: " & ex.Message, userState)
    Finally
      RemoveHandler productItem.LoadDocumentStatusChanged, AddressOf productItem_LoadDocumentStatusChanged
      RemoveHandler productItem.LoadDocumentCompleted, AddressOf productItem_LoadDocumentCompleted
    End Try
  End Function

  ''' <summary>
  ''' Passes the item's completion straight on as this instance's LoadDocumentCompleted event.
  ''' </summary>
  Private Sub productItem_LoadDocumentCompleted(result As Boolean, documentData() As Byte, documentMetaData As JObject, message As String, userState As Object)
    RaiseEvent LoadDocumentCompleted(result, documentData, documentMetaData, message, userState)
  End Sub


  ''' <summary>
  ''' Passes the item's progress message straight on as this instance's LoadDocumentStatusChanged
  ''' event.
  ''' </summary>
  Private Sub productItem_LoadDocumentStatusChanged(message As String, userState As Object)
    RaiseEvent LoadDocumentStatusChanged(message, userState)
  End Sub

  ''' <summary>
  ''' Imports one .srd file: reads its metadata and relative target path, checks the product id,
  ''' unpacks the content and validates its checksum, saves a .meta.V2.srd file, logs the result,
  ''' and only on success copies the file to the central and/or local documents folder.
  ''' returnProductId is passed ByVal, so a value filled in from the metadata stays inside this
  ''' call.
  ''' </summary>
  Public Function ImportSrd(srd As FileInfo, locally As Boolean, central As Boolean, Optional returnProductId As String = "", Optional ByRef returnMsg As String = "", Optional userState As Object = Nothing) As Boolean
    Dim ret = True
    Dim relFile = String.Empty
    Dim pathLocal = String.Empty
    Dim pathCentral = String.Empty
    Dim fileLocal As FileInfo = Nothing
    Dim fileCentral As FileInfo = Nothing
    Dim fileMeta As FileInfo = Nothing
    If srd.Exists Then
      Dim err = String.Empty
      Dim metaJ As JObject = Nothing
      ' ExtractSrd fills relFile with the document's relative path and metaJ with its metadata; a
      ' Nothing metaJ means the file could not be read.
      ExtractSrd(srd.ToByte(""), False, relFile, False, metaJ, Nothing, Nothing)
      ' Continues only when metadata exists and the relative path resolves inside both documents
      ' roots, so a path containing ".." cannot place the file outside them.
      If Not IsNothing(metaJ) AndAlso IsInsideFolder(PathDocumentsLocal, PathDocumentsLocal.ConcatPath(relFile)) AndAlso IsInsideFolder(PathDocumentsCentral, PathDocumentsCentral.ConcatPath(relFile)) Then
        pathLocal = PathDocumentsLocal.ConcatPath(relFile)
        pathCentral = PathDocumentsCentral.ConcatPath(relFile)
        fileLocal = New FileInfo(pathLocal)
        fileCentral = New FileInfo(pathCentral)
        ' Without a given product id, the id is taken from the metadata, which makes the following
        ' comparison succeed.
        If Len(returnProductId) = 0 Then
          returnProductId = metaJ("Produkt")(0)("ID").Value(Of String)
        End If
        ' A mismatch means the file belongs to another product; the message tells the user which
        ' file name was expected.
        If returnProductId <> metaJ("Produkt")(0)("ID").TryGetValue("") Then
          returnMsg = LabelTools.Text("mSecureReader.Document.import.srd is not the right one", "Die angegebene Datei '$[File]' scheint nicht die richtige zu sein." & vbCrLf & "Sie sollte '$[File.Original]' (oder so ähnlich) heissen.", 0, SwitchName)
          returnMsg = Replace(returnMsg, "$[File]", srd.FullName)
          returnMsg = Replace(returnMsg, "$[File.Original]", fileLocal.Name)
          ret = False
          Try
            With Datas.Instances(SwitchName)
              .AddProtocolAsync(clsEnumeratorseProtocol_Type.Err, "ImportSrd(a)", "SRD NOT imported", returnMsg, "", .Product(False), srd.FullName, srd.Length.ToString, srd.LastWriteTime.ToString, returnProductId, pathLocal, "", "", "", "")
            End With
          Catch
          End Try
          Try
            AddProtocolProductAsync(clsEnumeratorseProtocolProduct_Type.Err, returnProductId, "Import SRD", "DatasInstance.ImportSrd()", "Wrong File for Product", srd.FullName, locally.ToString, central.ToString, pathLocal, pathCentral, "", "", "", "", "", "", 0, "", DateTime.MinValue, True)
          Catch ex As Exception

          End Try
        Else
          Dim zipData As Byte() = Nothing
          Dim zipErr = String.Empty
          If ExctractSrdContent(metaJ, zipData, returnProductId, zipErr) Then
            Dim checkErr = String.Empty
            If ValidateChecksumSrd(metaJ, zipData, returnProductId, checkErr) Then
              ret = True
              ' The metadata file sits beside the local target, e.g. "Buch.ABC.V2.srd" gives
              ' "Buch.ABC.meta.V2.srd"; it is copied along with the document later.
              Dim fileMetaJ = Replace(pathLocal, ".V2.srd", ".meta.V2.srd")
              fileMeta = SaveMetaDataSrd(fileMetaJ, metaJ, Nothing)
              Try
                AddProtocolProductAsync(clsEnumeratorseProtocolProduct_Type.Added, returnProductId, "Import SRD", "DatasInstance.ImportSrd()", "", srd.FullName, locally.ToString, central.ToString, pathLocal, pathCentral, "", "", "", "", "", "", 0, "", DateTime.MinValue, True)
              Catch ex As Exception

              End Try
            Else
              returnMsg = LabelTools.Text("mSecureReader.Document.import.srd Not readyble", "Die angegebene Datei '$[File]' konnte nicht eingelesen werden: $[Error]", 0, SwitchName)
              returnMsg = Replace(returnMsg, "$[File]", srd.FullName)
              returnMsg = Replace(returnMsg, "$[Error]", checkErr)
              ret = False
              Try
                AddProtocolProductAsync(clsEnumeratorseProtocolProduct_Type.Err, returnProductId, "Import SRD", "DatasInstance.ImportSrd()", "Invalid Checksum: " & checkErr, srd.FullName, locally.ToString, central.ToString, pathLocal, pathCentral, "", "", "", "", "", "", 0, "", DateTime.MinValue, True)
              Catch ex As Exception

              End Try
            End If
          Else
            returnMsg = LabelTools.Text("mSecureReader.Document.import.srd Not readyble", "Die angegebene Datei '$[File]' konnte nicht eingelesen werden: $[Error]", 0, SwitchName)
            returnMsg = Replace(returnMsg, "$[File]", srd.FullName)
            returnMsg = Replace(returnMsg, "$[Error]", zipErr)
            ret = False
            Try
              AddProtocolProductAsync(clsEnumeratorseProtocolProduct_Type.Err, returnProductId, "Import SRD", "DatasInstance.ImportSrd()", "Not Unzipped: " & zipErr, srd.FullName, locally.ToString, central.ToString, pathLocal, pathCentral, "", "", "", "", "", "", 0, "", DateTime.MinValue, True)
            Catch ex As Exception

            End Try
          End If
        End If
      Else
        returnMsg = LabelTools.Text("mSecureReader.Document.import.srd Not readyble", "Die angegebene Datei '$[File]' konnte nicht eingelesen werden: $[Error]", 0, SwitchName)
        returnMsg = Replace(returnMsg, "$[File]", srd.FullName)
        returnMsg = Replace(returnMsg, "$[Error]", err)
        ret = False
        Try
          With Datas.Instances(SwitchName)
            .AddProtocolAsync(clsEnumeratorseProtocol_Type.Err, "ImportSrd(b)", "SRD NOT imported", returnMsg, "", .Product(False), srd.FullName, srd.Length.ToString, srd.LastWriteTime.ToString, returnProductId, pathLocal, "", "", "", "")
          End With
          AddProtocolProductAsync(clsEnumeratorseProtocolProduct_Type.Err, returnProductId, "Import SRD", "DatasInstance.ImportSrd()", "Source not found: " & err, srd.FullName, locally.ToString, central.ToString, pathLocal, pathCentral, "", "", "", "", "", "", 0, "", DateTime.MinValue, True)
        Catch ex As Exception

        End Try
      End If
      ' Writes one summary protocol entry per import attempt that found the source file, with an
      ' error entry when ret is False and an info entry otherwise.
      Try
        With Datas.Instances(SwitchName)
          If Not ret Then
            .AddProtocolAsync(clsEnumeratorseProtocol_Type.Err, "ImportSrd()", "SRD imported", returnMsg, "", .Product(False), srd.FullName, srd.Length.ToString, srd.LastWriteTime.ToString, returnProductId, pathLocal, "", "", "", "")
          Else
            .AddProtocolAsync(clsEnumeratorseProtocol_Type.Info, "ImportSrd()", "SRD imported", "", "", .Product(False), srd.FullName, srd.Length.ToString, srd.LastWriteTime.ToString, returnProductId, pathLocal, "", "", "", "")
          End If
        End With
      Catch
      End Try
    Else
      returnMsg = LabelTools.Text("mSecureReader.Document.import.srd not found", "Die angegebene Datei '$[File]' konnte nicht gefunden werden", 0, SwitchName)
      returnMsg = Replace(returnMsg, "$[File]", srd.FullName)
      ret = False
      Try
        With Datas.Instances(SwitchName)
          .AddProtocolAsync(clsEnumeratorseProtocol_Type.Err, "ImportSrd(c)", "SRD NOT imported", returnMsg, "", .Product(False), srd.FullName, "", srd.LastWriteTime.ToString, returnProductId, pathLocal, "", "", "", "")
        End With
      Catch
      End Try
    End If
    If ret Then
      ' The central copy runs only when a central path is configured; an existing target is
      ' deleted first, because CopyTo without overwrite would throw.
      If central AndAlso Datas.Instances(SwitchName).PathDocumentsCentralConfigured Then
        Try
          If Not fileCentral.Directory.Exists Then
            fileCentral.Directory.Create
          End If
          If fileCentral.Exists Then
            fileCentral.Delete
          End If
          srd.CopyTo(fileCentral.FullName)
          If Not IsNothing(fileMeta) AndAlso fileMeta.Exists Then
            Try
              ' The metadata copy overwrites, and a failure there is ignored, so it never fails
              ' the import.
              fileMeta.CopyTo(fileCentral.Directory.FullName.ConcatPath(fileMeta.Name), True)
            Catch
            End Try
          End If
          ret = True
        Catch ex As Exception
          returnMsg = LabelTools.Text("mSecureReader.Document.import.srd not copied", "Die Datei konnte nicht kopiert werden: $[ERROR]", 0, SwitchName)
          returnMsg = Replace(returnMsg, "$[ERROR]", ex.Message)
          ret = False
          Try
            With Datas.Instances(SwitchName)
              .AddProtocolAsync(clsEnumeratorseProtocol_Type.Err, "ImportSrd()", "SRD NOT imported", returnMsg, "", .Product(False), srd.FullName, srd.Length.ToString, srd.LastWriteTime.ToString, returnProductId, pathLocal, "", "", "", "")
            End With
          Catch
          End Try
          Try
            With Datas.Instances(SwitchName)
              .AddProtocolAsync(clsEnumeratorseProtocol_Type.Err, "ImportSrd(e)", "SRD NOT imported", returnMsg, "", .Product(False), srd.FullName, srd.Length.ToString, srd.LastWriteTime.ToString, returnProductId, pathLocal, "", "", "", "")
            End With
          Catch
          End Try
        End Try
      End If
      ' The local copy is attempted even when the central copy failed, and a local success does
      ' not set ret back to True, so any copy failure makes the result False.
      If locally Then
        Try
          If Not fileLocal.Directory.Exists Then
            fileLocal.Directory.Create
          End If
          If fileLocal.Exists Then
            fileLocal.Delete
          End If
          srd.CopyTo(fileLocal.FullName)
          If Not IsNothing(fileMeta) AndAlso fileMeta.Exists Then
            Try
              fileMeta.CopyTo(fileLocal.Directory.FullName.ConcatPath(fileMeta.Name), True)
            Catch
            End Try
          End If
        Catch ex As Exception
          returnMsg = LabelTools.Text("mSecureReader.Document.import.srd not copied", "Die Datei konnte nicht kopiert werden: $[ERROR]", 0, SwitchName)
          returnMsg = Replace(returnMsg, "$[ERROR]", ex.Message)
          ret = False
          Try
            With Datas.Instances(SwitchName)
              .AddProtocolAsync(clsEnumeratorseProtocol_Type.Err, "ImportSrd(d)", "SRD NOT imported", returnMsg, "", .Product(False), srd.FullName, srd.Length.ToString, srd.LastWriteTime.ToString, returnProductId, pathLocal, "", "", "", "")
            End With
          Catch
          End Try
        End Try
      End If
    End If
    Return ret

  End Function

  ''' <summary>
  ''' Tells whether candidate resolves to a path below baseFolder after normalisation. For example
  ''' base "C:\Docs" and candidate "C:\Docs\..\Other\a.srd" resolve to "C:\Docs\" and
  ''' "C:\Other\a.srd", so the result is False. An empty argument stands for the current directory,
  ''' and any exception, such as an invalid path, gives False.
  ''' </summary>
  Private Shared Function IsInsideFolder(baseFolder As String, candidate As String) As Boolean
    Try
      Dim basePath = System.IO.Path.GetFullPath(If(String.IsNullOrEmpty(baseFolder), ".", baseFolder))
      ' A single trailing separator is forced onto the base, so "C:\Docs2\x" does not count as
      ' inside "C:\Docs".
      basePath = basePath.TrimEnd(System.IO.Path.DirectorySeparatorChar, System.IO.Path.AltDirectorySeparatorChar) & System.IO.Path.DirectorySeparatorChar
      Dim fullPath = System.IO.Path.GetFullPath(If(String.IsNullOrEmpty(candidate), ".", candidate))
      Return fullPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
    Catch
      Return False
    End Try
  End Function

End Class
