Option Compare Text

Imports System.IO
Imports System.IO.Compression
Imports System.Runtime.CompilerServices
Imports System.Security.Cryptography
Imports System.Text
Imports System.Threading.Tasks
Imports veldeDor.Library.mCrypto
Imports veldeDor.Library.mZIP

Public Module ExtendFilesystem

	''' <summary>
	''' Prüft ob das Verzeichnis unter der <paramref name="timeoutInMilliseconds"/> erreichbar ist.
	''' </summary>
	''' <param name="sender">Verzeichnis das geprüft werden soll.</param>
	''' <returns></returns>
	''' <remarks>
	''' Ohne "timeoutInMilliseconds" kann die System.IO.Directory.Exists() Routine je nach Netz und lokalem Verzeichnis
	''' mehrere Sekunden dauern, bis zurückgegeben wird, dass das Verzeichnis nicht existiert.
	''' </remarks>
	<Extension()>
	Public Function Exists2(sender As DirectoryInfo, Optional timeoutInMilliseconds As Int16 = 500) As Boolean
		If sender.FullName.Replace("/", "\").StartsWith("\\") Then
			Dim ende As Int32 = -1
			Dim ip As String = String.Empty

			Try
				ende = sender.FullName.Replace("/", "\").IndexOf("\", 2) - 2
				If ende <= 0 Then
					ende = sender.FullName.Length
				End If
				ip = sender.FullName.Replace("/", "\").Substring(2, ende)

				If Not My.Computer.Network.Ping(ip, 100) Then
					Exists2 = False
					Exit Function
				End If

			Catch ex As Exception

			Finally
				ende = 0
				ip = Nothing

			End Try
		End If

		Dim f As Func(Of Boolean) = Function() sender.Exists
		Dim task As Task(Of Boolean) = New Task(Of Boolean)(f)
		task.Start()

		If task.Wait(timeoutInMilliseconds) Then
			Return task.Result
		Else
			Return False
		End If

	End Function

	''' <summary>
	''' Prüft ob die Datei existiert.
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	<Extension()>
	Public Function Exists2(sender As FileInfo, Optional timeoutInMilliseconds As Int16 = 500) As Boolean
		'Möglicherweise ein Problem mit dem Ping unter Windows 7: https://support.microsoft.com/en-us/kb/942624

		If sender.FullName.Replace("/", "\").StartsWith("\\") Then
			Dim ende As Int32 = -1
			Dim ip As String = String.Empty

			Try
				ende = sender.FullName.Replace("/", "\").IndexOf("\", 2) - 2
				If ende <= 0 Then
					ende = sender.FullName.Length
				End If
				ip = sender.FullName.Replace("/", "\").Substring(2, ende)

				If Not My.Computer.Network.Ping(ip, 100) Then
					Exists2 = False
					Exit Function
				End If

			Catch ex As Exception

			Finally
				ende = 0
				ip = Nothing

			End Try
		End If

		Dim f As Func(Of Boolean) = Function() sender.Exists
		Dim task As Task(Of Boolean) = New Task(Of Boolean)(f)
		task.Start()

		If task.Wait(timeoutInMilliseconds) Then
			Return task.Result
		Else
			Return False
		End If

	End Function

	<Extension()>
	Public Function IsLocked(sender As FileInfo) As Boolean
		Dim fs As FileStream = Nothing
		Try
			fs = sender.Open(FileMode.Open, If(sender.IsReadOnly, FileAccess.Read, FileAccess.ReadWrite), FileShare.None)
		Catch ex As IOException
			Return True
		Finally
			If fs IsNot Nothing Then
				fs.Close()
				fs.Dispose()
			End If
		End Try
		Return False
	End Function

	<Extension()>
	Public Function Unlock(sender As FileInfo) As Boolean
		Dim path As String = sender.FullName

		Try
			sender = Nothing
			Using fs As FileStream = New FileStream(path, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.Delete)
				fs.Close()
				fs.Dispose()
			End Using
			Return True

		Catch ex As Exception
			Return False

		End Try

	End Function

	<Extension()>
	Public Function Unlock(sender As DirectoryInfo) As Boolean
		Try
			For Each fi As FileInfo In sender.GetFiles.ToList
				fi.Unlock()
			Next

			For Each di As DirectoryInfo In sender.GetDirectories.ToList
				di.Unlock()
			Next

			Return True

		Catch ex As Exception
			Return False

		End Try
	End Function

	<Extension()>
	Public Function Copy(sender As DirectoryInfo, target As DirectoryInfo, Optional continueOnError As Boolean = True, Optional ByRef returnCopiedDirectories As List(Of DirectoryInfo) = Nothing, Optional ByRef returnCopiedFiles As List(Of FileInfo) = Nothing) As Boolean
		If IsNothing(returnCopiedDirectories) Then
			returnCopiedDirectories = New List(Of DirectoryInfo)
		End If
		If IsNothing(returnCopiedFiles) Then
			returnCopiedFiles = New List(Of FileInfo)
		End If

		Dim rVal As Boolean = True
		Try

			Dim targetfile As FileInfo = Nothing
			Dim sourceFile As FileInfo = Nothing

			For Each fi As FileInfo In sender.GetFiles.ToList
				Try
					sourceFile = New FileInfo(ConcatPath(target.FullName, fi.Name))
					If Not sourceFile.Directory.Exists Then
						sourceFile.Directory.Create()
					End If

					If fi.IsLocked Then
						fi.Unlock()
					End If

					targetfile = fi.CopyTo(sourceFile.FullName, True)
				Catch ex As Exception
					targetfile = Nothing
					rVal = False
				End Try

				If Not IsNothing(targetfile) AndAlso targetfile.Exists Then
					returnCopiedFiles.Add(targetfile)
				Else
					rVal = False
					If Not continueOnError Then
						Exit For
					End If
				End If
			Next

			If rVal OrElse continueOnError Then
				Dim dir As DirectoryInfo = Nothing
				For Each di As DirectoryInfo In sender.GetDirectories.ToList
					dir = New DirectoryInfo(ConcatPath(target.FullName, di.Name))
					If Copy(di, dir, continueOnError, returnCopiedDirectories, returnCopiedFiles) Then
						returnCopiedDirectories.Add(dir)
					Else
						rVal = False
						If Not continueOnError Then
							Exit For
						End If
					End If
				Next
			End If

			Return rVal

		Catch ex As Exception
			rVal = False
		End Try

		Return rVal
	End Function

	''' <summary>
	''' Löscht die Datei wenn möglich. Sollte ein Prozess die Datei gelockt haben, kann diese gewaltsam gelöscht werden.
	''' Ist aber bereits eine Fehlermeldung aufgetreten, so wird eine rVal zurück gegeben die mehr Informationen enthält.
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="returnProcessesInfos"></param>
	''' <returns></returns>
	<Extension()>
	Public Function DeleteForced(sender As FileInfo, Optional ByRef returnProcessesInfos As List(Of Process) = Nothing) As Boolean
		Dim path As String = String.Empty

		Try
			path = sender.FullName
			sender = Nothing
			Using fs As FileStream = New FileStream(path, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.Delete)
				IO.File.Delete(path)
				fs.Close()
				fs.Dispose()
			End Using
			Return True

		Catch ex As Exception
			returnProcessesInfos = FileLockInfo.Win32Processes.GetProcessesLockingFile(path)
			Return False

		End Try
	End Function

	<Extension()>
	Public Function RenameForced(sender As FileInfo, newName As String, Optional countUpIfExists As Boolean = True, Optional ByRef returnProcessesInfos As List(Of Process) = Nothing, Optional ByRef newFullname As String = "") As Boolean
		Try
			Dim arr() As Byte = sender.ToByte()
			If IsNothing(arr) Then Return False

			Dim r As String = ConcatPath(sender.Directory.FullName, newName)
			Dim targetFN As String = ConcatPath(sender.Directory.FullName, newName)
			Dim ext As String = If(newName.Contains("."), "." & Split(newName, ".")(1), "")
			Dim f As Int32 = 0
			While countUpIfExists AndAlso IO.File.Exists(targetFN)
				targetFN = ConcatPath(sender.Directory.FullName, If(ext = "", newName & " (" & f & ")", Replace(newName, ext, " (" & f & ")" & ext)))
				f += 1
			End While
			If IO.File.Exists(targetFN) Then Return False

			If Not sender.DeleteForced(returnProcessesInfos) Then Return False
			arr.SaveAsFile(targetFN)

			newFullname = targetFN
			Return IO.File.Exists(targetFN)

		Catch ex As Exception
			returnProcessesInfos = FileLockInfo.Win32Processes.GetProcessesLockingFile(sender.FullName)
			Return False

		End Try
	End Function

	''' <summary>
	''' Benennt das Verzeichnis um. Existiert der Zielname bereits und ist countUpIfExists gesetzt, wird eine fortlaufende Nummer angehängt.
	''' Im Fehlerfall werden die Prozesse zurückgegeben, die das Verzeichnis gelockt haben.
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="returnProcessesInfos"></param>
	''' <returns></returns>
	<Extension()>
	Public Function RenameForced(sender As DirectoryInfo, newName As String, Optional countUpIfExists As Boolean = True, Optional ByRef returnProcessesInfos As List(Of Process) = Nothing, Optional ByRef newFullname As String = "") As Boolean
		Dim path As String = String.Empty
		Try
			path = sender.FullName
			sender.Unlock()
			Dim di As DirectoryInfo = New DirectoryInfo(path)
			Dim targetName As String = newName
			Dim f As Int32 = 0
			While countUpIfExists AndAlso IO.Directory.Exists(ConcatPath(di.Parent.FullName, targetName))
				targetName = newName & " (" & f & ")"
				f += 1
			End While

			di.MoveTo(ConcatPath(di.Parent.FullName, targetName))

			di = New DirectoryInfo(ConcatPath(di.Parent.FullName, targetName))

			newFullname = di.FullName
			Return di.Exists

		Catch ex As Exception
			newFullname = ""
			returnProcessesInfos = FileLockInfo.Win32Processes.GetProcessesLockingFile(path)
			Return False

		End Try
	End Function

	''' <summary>
	''' Gibt ein Byte-Array zurück.
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	<Extension()>
	Public Function ToByte(sender As FileInfo, Optional ByRef returnMsg As String = "") As Byte()
		If IsNothing(sender) Then
			Return Nothing
		End If

		Dim arr As Byte() = Nothing
		Try
			Using fs As FileStream = System.IO.File.Open(sender.FullName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
				Dim length As Int32 = Convert.ToInt32(fs.Length)
				ReDim arr(length - 1)
				fs.Read(arr, 0, length)
				fs.Close()
				fs.Dispose()
			End Using

			Return arr

		Catch ex As Exception
			returnMsg = ex.Message
			Return Nothing

		End Try
	End Function

	''' <summary>
	''' Gibt ein SByte-Array zurück.
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	<Extension()>
	Public Function ToSByte(sender As FileInfo) As SByte()
		Return sender.ToByte().ToSByte()
	End Function

	''' <summary>
	''' Gibt ein Base64-Codiertes Array zurück.
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	<Extension()>
	Public Function ToBase64(sender As FileInfo, Optional ByRef returnMsg As String = "") As String
		If IsNothing(sender) Then
			Return String.Empty
		End If

		Dim rVal As String = String.Empty
		Try
			rVal = Convert.ToBase64String(sender.ToByte(returnMsg))
		Catch ex As Exception
			returnMsg = ex.Message
			rVal = String.Empty
		End Try

		Return rVal
	End Function

	''' <summary>
	''' Gibt eine Zeichenfolge zurück, wobei 'enc' die verwendete Zeichencodierung ist. Falls nichts angegeben wird, wird verwendet: System.Text.Encoding.UTF8
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="enc"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	<Extension()>
	Public Function ToText(sender As FileInfo, Optional enc As Encoding = Nothing) As String
		Dim rVal As String = String.Empty
		Dim sr As StreamReader = Nothing

		Try
			If IsNothing(sender) OrElse Not sender.Exists Then
				rVal = String.Empty
			Else
				If IsNothing(enc) Then enc = Encoding.UTF8
				sr = New StreamReader(sender.FullName, enc)
				rVal = sr.ReadToEnd()
			End If

		Catch ex As Exception
			rVal = String.Empty

		Finally
			If Not IsNothing(sr) Then
				sr.Close()
				sr.Dispose()
				sr = Nothing
			End If

		End Try

		Return rVal
	End Function

	''' <summary>
	''' Gibt ein FileStream-Objekt zurück, in welchem die Datei geöffnet wurde.
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="fileMode"></param>
	''' <param name="fileAccess"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	<Extension()>
	Public Function ToFileStream(sender As FileInfo, Optional fileMode As FileMode = FileMode.Open, Optional fileAccess As FileAccess = FileAccess.Read) As FileStream
		Try
			Return New FileStream(sender.FullName, fileMode, fileAccess)

		Catch ex As Exception
			Return Nothing

		End Try
	End Function

	''' <summary>
	''' Gibt ein MemoryStream-Objekt zurück, in welchen die Datei geöffnet wurde.
	''' </summary>
	''' <param name="sender"></param>
	''' <returns></returns>
	<Extension()>
	Public Function ToMemoryStream(sender As FileInfo) As MemoryStream
		Try
			Return New MemoryStream(sender.ToByte())

		Catch ex As Exception
			Return Nothing

		End Try
	End Function

	''' <summary>
	''' Gibt ein MemoryStream-Objekt zurück, in welchen die Datei geöffnet wurde.
	''' </summary>
	''' <param name="sender"></param>
	''' <returns></returns>
	<Extension()>
	Public Function ToMemoryStreamFromCryptedDes(sender As FileInfo, key As String, iv As String, Optional ByRef returnMsg As String = "") As MemoryStream
		Try
			Return New MemoryStream(sender.ToByte().DecryptDesToByte(key, iv, returnMsg))

		Catch ex As Exception
			Return Nothing

		End Try
	End Function

	<Extension>
	Public Function ToCsv(sender As FileInfo, templateForTargetDataSet As DataSet, templateTableNameToUse As String, Optional senderContainsHeaderRow As Boolean = True, Optional separator As String = ";", Optional enc As Encoding = Nothing, Optional ByRef returnMsg As String = "") As DataSet
		Return sender.ToText(enc).ToCsv(templateForTargetDataSet, templateTableNameToUse, senderContainsHeaderRow, separator, returnMsg)
	End Function

	<Extension>
	Public Function ToCsv(sender As FileInfo, templateForTargetDataTable As DataTable, Optional senderContainsHeaderRow As Boolean = True, Optional separator As String = ";", Optional enc As Encoding = Nothing, Optional ByRef returnMsg As String = "") As DataTable
		Return sender.ToText(enc).ToCsv(templateForTargetDataTable, senderContainsHeaderRow, separator, returnMsg)
	End Function

	''' <summary>
	''' Fügt eine Zeichenfolge an die Datei an. Falls nichts angegeben wird, wird verwendet: System.Text.Encoding.UTF8.
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="data"></param>
	''' <param name="enc"></param>
	''' <remarks></remarks>
	<Extension()>
	Public Sub Append(sender As FileInfo, data As String, Optional enc As Encoding = Nothing)
		Dim sw As StreamWriter = Nothing
		Try
			If Not IsNothing(sender) AndAlso Not sender.Directory.Exists2() Then
				sender.Directory.Create()
			End If

			If IsNothing(enc) Then enc = Encoding.UTF8
			sw = New StreamWriter(sender.FullName, True, enc)
			sw.Write(data)

		Catch ex As Exception
			Throw
		Finally
			If Not IsNothing(sw) Then
				sw.Close()
				sw.Dispose()
				sw = Nothing
			End If

		End Try
	End Sub

	''' <summary>
	''' Fügt den Inhalt der Datei an die Datei an. Falls nichts angegeben wird, wird verwendet: System.Text.Encoding.UTF8.
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="fileToAppend"></param>
	''' <param name="enc"></param>
	<Extension()>
	Public Sub Append(sender As FileInfo, fileToAppend As FileInfo, Optional enc As Encoding = Nothing)
		Append(sender, fileToAppend.ToText(enc), enc)
	End Sub

	<Extension()>
	Public Function ToKeyValueCollection(sender As FileInfo, Optional PairSplitter As String = vbCrLf, Optional ValueSplitter As String = " = ", Optional enc As Encoding = Nothing) As List(Of KeyValuePair(Of String, String))
		Return sender.ToText(enc).ToKeyValueCollection(PairSplitter, ValueSplitter)
	End Function

	<Extension()>
	Public Function ToValueCollection(sender As FileInfo, Optional ValueSplitter As String = vbCrLf, Optional enc As Encoding = Nothing) As List(Of String)
		Return sender.ToText(enc).ToValueCollection(ValueSplitter)
	End Function

	''' <summary>
	''' Holt das Icon des Dateityps.
	''' </summary>
	''' <param name="file">Datei, dessen Icon geholt werden soll.</param>
	''' <param name="size">Größe des Icons.</param>
	''' <param name="cachePath">Pfad, in dem die Icons zwischengespeichert werden sollen.</param>
	''' <returns></returns>
	''' <remarks></remarks>
	<Extension()>
	Public Function GetIcon(file As FileInfo, Optional size As IconGenerator.IconSize = IconGenerator.IconSize.LargeIcon, Optional cachePath As String = "") As System.Drawing.Icon
		Dim fileType = file.Extension

		If fileType.StartsWith(".") Then
			fileType = fileType.Substring(1)
		End If

		Return IconGenerator.GetDefaultIcon(file.FullName, size, cachePath)
	End Function

	''' <summary>
	''' Gibt den MD5-Code des Elements als Zeichenfolge zurück. Im Fehlerfall ist er leer!
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	<Extension()>
	Public Function MD5(sender As FileInfo, Optional ByRef returnMsg As String = "") As String
		Dim rVal As String = ""

		Try
			Dim i As Int32 = 0
			Dim hn As String = ""
			Dim arr() As Byte = Nothing

			arr = sender.MD5AsByte(returnMsg)
			If Len(returnMsg) = 0 Then
				For i = 0 To arr.Length - 1
					hn = Hex(arr(i))
					If Len(hn) = 1 Then
						hn = "0" & hn
					End If
					rVal &= hn
				Next i
			Else
				rVal = ""
			End If

		Catch ex As Exception
			returnMsg = ex.Message
			rVal = ""

		End Try

		Return rVal
	End Function

	''' <summary>
	''' Gibt den MD5-Hash als Byte-Array zurück. Ist nur eingeschränkt sicher! 
	''' Kein Problem für wenig sicherheitsrelevante Dinge (und für Dinge bei denen man ein Datenvolumen einsparen will).
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	<Extension()>
	Public Function MD5AsByte(sender As FileInfo, Optional ByRef returnMsg As String = "") As Byte()
		Dim rVal() As Byte = Nothing

		Try
			Dim arr() As Byte = sender.ToByte()

			If Len(returnMsg) = 0 Then
				Dim c As MD5CryptoServiceProvider = New MD5CryptoServiceProvider
				rVal = c.ComputeHash(arr)

				Try
					c.Clear()
				Catch ex As Exception
				End Try

				c = Nothing
			Else
				rVal = Nothing
			End If

		Catch ex As Exception
			returnMsg = ex.Message
			rVal = Nothing

		End Try

		Return rVal
	End Function

	''' <summary>
	''' Verschlüsselt die enthaltenen Bytes und gibt ein Byte-Array zurück.
	''' Wird this als Nothing übergeben wird das Ergebnis automatisch auch zu Nothing.
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="key"></param>
	''' <param name="iv"></param>
	''' <param name="returnMsg"></param>
	''' <returns></returns>
	<Extension()>
	Public Function ToByteCryptoDES(sender As FileInfo, key As String, iv As String, ByRef returnMsg As String) As Byte()
		Dim rVal() As Byte = Nothing

		Try
			rVal = sender.ToByte().CryptDesToByte(key, iv, returnMsg)

		Catch ex As Exception
			returnMsg = ex.Message
		Finally
			Try
			Catch ex As Exception
			End Try

		End Try

		Return rVal
	End Function

	''' <summary>
	''' Gibt ein entschlüsseltes Byte-Array zurück.
	''' </summary>
	''' <param name="desKey"></param>
	''' <param name="desIV"></param>
	''' <param name="returnMsg"></param>
	''' <param name="encoding"></param>
	''' <returns></returns>
	<Extension()>
	Public Function DecryptDesToByte(sender As FileInfo, desKey As String, desIV As String, Optional encoding As String = "UTF8", Optional ByRef returnMsg As String = "") As Byte()
		returnMsg = String.Empty

		Dim rVal() As Byte = Nothing
		Dim safeArr() As Byte = sender.ToText(encoding.ToEncoding()).ToByte(encoding)

		If Len(returnMsg) = 0 Then
			rVal = safeArr.DecryptDesToByte(desKey, desIV, encoding, returnMsg)
		Else
			rVal = Nothing
		End If

		Return rVal
	End Function

	''' <summary>
	''' Gibt eine entschlüsselte Zeichenfolge zurück.
	''' </summary>
	''' <param name="desKey"></param>
	''' <param name="desIV"></param>
	''' <param name="returnMsg"></param>
	''' <param name="encoding"></param>
	''' <returns></returns>
	<Extension()>
	Public Function DecryptDesToString(sender As FileInfo, desKey As String, desIV As String, Optional encoding As String = "UTF8", Optional ByRef returnMsg As String = "") As String
		Dim arr() As Byte = sender.DecryptDesToByte(desKey, desIV, encoding, returnMsg)

		If Not IsNothing(arr) Then
			Return arr.ToString(encoding)
		Else
			Return Nothing
		End If
	End Function

	''' <summary>
	''' Speichert den entschlüsselten Inhalt als Datei und gibt diese zurück.
	''' </summary>
	''' <param name="desKey"></param>
	''' <param name="desIV"></param>
	''' <param name="returnMsg"></param>
	''' <param name="encoding"></param>
	''' <returns></returns>
	<Extension()>
	Public Function DecryptDesToFile(sender As FileInfo, filename As String, desKey As String, desIV As String, Optional encoding As String = "UTF8", Optional override As Boolean = False, Optional ByRef returnMsg As String = "") As FileInfo
		Dim arr() As Byte = sender.DecryptDesToByte(desKey, desIV, encoding, returnMsg)

		If Not IsNothing(arr) Then
			Return arr.SaveAsFile(filename, override)
		Else
			Return Nothing
		End If
	End Function

	''' <summary>
	''' Komprimiert alle Dateien und Verzeichnisse innerhalb des angegebenen Verzeichnisses
	''' (ohne zu prüfen ob die Verzeichnisse das enthalten, was enthalten sein soll).
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="subDirFilter">Filter für Unterverzeichnisse. "*" als Jokerzeichen.</param>
	''' <param name="fileFilter">Filter für Dateien. "*" als Jokerzeichen.</param>
	''' <param name="recursive">Gibt an, ob die Unterverzeichnisse mit komprimiert werden sollen.</param>
	''' <param name="fileName">Dateiname der Zip-Datei.</param>
	''' <param name="filePath">Pfad der Zip-Datei.</param>
	''' <param name="returnMsg">Zurückgegebene Fehlermeldung.</param>
	''' <returns></returns>
	''' <remarks></remarks>
	<Extension()>
	Public Function ZipIt(sender As DirectoryInfo, Optional subDirFilter As String = "", Optional fileFilter As String = "", Optional recursive As Boolean = True, Optional filePath As String = "", Optional fileName As String = "", Optional ByRef returnMsg As String = "") As FileInfo
		returnMsg = String.Empty

		If Len(filePath) = 0 Then filePath = sender.Parent.FullName
		If Len(fileName) = 0 Then fileName = sender.Name & ".zip"

		Dim zipFileName As String = ConcatPath(filePath, fileName)
		Dim fiZipFileName As FileInfo = New FileInfo(zipFileName)

		Return ZIP.AddToZip(sender, fiZipFileName, CompressionLevel.Fastest, recursive, subDirFilter, fileFilter, returnMsg)
	End Function

	<Extension>
	Public Function ZipIt(sender As List(Of FileInfo), Optional ByRef returnMsg As String = "") As Byte()
		Dim fiZipFileName As FileInfo = New FileInfo(My.Computer.FileSystem.GetTempFileName())

		Try
			Return ZIP.AddToZipBytes(sender, fiZipFileName, CompressionLevel.Fastest, returnMsg)

		Catch ex As Exception
			returnMsg = ex.Message
			Return Nothing

		Finally
			If Not IsNothing(fiZipFileName) AndAlso fiZipFileName.Exists Then
				Kill(fiZipFileName.FullName)
			End If
			fiZipFileName = Nothing

		End Try
	End Function

End Module
