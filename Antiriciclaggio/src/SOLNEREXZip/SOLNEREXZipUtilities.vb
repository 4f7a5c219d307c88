' Static helpers for java.util.zip archives: copying raw streams and archive entries, creating an
' empty archive, adding a file as a deflated entry, and extracting entries under a target folder.
' Every entry-level copy or extraction moves its bytes through pCopyStream. Every extraction
' resolves its target through pResolveEntryPath, so only paths inside the target folder are
' written. The public members are thin wrappers that pass defaults, such as Overwrite True or
' CreateOnNoExist True, to the private workers.
Imports java.util.zip

Namespace SOLNEREXZip
Friend Class SOLNEREXZipUtilities

	''' <summary>
	''' Returning True makes CopyEntries copy that entry; passing Nothing instead of a filter copies
	''' every entry.
	''' </summary>
	Public Delegate Function ZipEntryFilter(ByVal Entry As java.util.zip.ZipEntry) As Boolean

	Private Shared Sub pCopyStream(ByVal FromStream As java.io.InputStream, _
		 ByVal ToStream As java.io.OutputStream)

		Dim buffer(8192) As SByte
		Dim bytes As Integer

		' Java read returns -1 at end of stream, so the loop stops on any count not above zero,
		' and each write uses exactly the bytes just read.
		bytes = FromStream.read(buffer, 0, buffer.Length)
		While bytes > 0
			ToStream.write(buffer, 0, bytes)
			bytes = FromStream.read(buffer, 0, buffer.Length)
		End While

	End Sub

	Private Shared Sub pCopyEntries(ByVal FromFile As java.util.zip.ZipFile, _
			ByVal ToStream As java.util.zip.ZipOutputStream, _
			ByVal Filter As ZipEntryFilter)

		' Copies the entries into the stream. If Filter is null
		' copy all entries.

		Dim ze As ZipEntry
		Dim ins As java.io.InputStream
		For Each ze In New EnumerationAdapter(FromFile.entries)
			If Filter Is Nothing Then
				' Deflated entries are recompressed on output, so the stored compressed size is
				' cleared to -1 and the output stream computes its own value instead of checking
				' the source's.
				If ze.getMethod() = ZipEntry.DEFLATED Then ze.setCompressedSize(-1)
				ins = FromFile.getInputStream(ze)
				Try
					ToStream.putNextEntry(ze)
					Try
						pCopyStream(ins, ToStream)
					Finally
						' A failure in closeEntry propagates; the input stream below is
						' still closed.
						ToStream.closeEntry()
					End Try
				Finally
					Try
						ins.close()
					Catch
					End Try
				End Try
			Else
				' Only entries the filter accepts get the same copy as the unfiltered branch.
				If Filter.Invoke(ze) = True Then
					If ze.getMethod() = ZipEntry.DEFLATED Then ze.setCompressedSize(-1)
					ins = FromFile.getInputStream(ze)
					Try
						ToStream.putNextEntry(ze)
						Try
							pCopyStream(ins, ToStream)
						Finally
							ToStream.closeEntry()
						End Try
					Finally
						Try
							ins.close()
						Catch
						End Try
					End Try
				End If
			End If

		Next
	End Sub

	Private Shared Function pCreateZipFile(ByVal FilePath As String) As java.util.zip.ZipFile

		Dim zos As java.util.zip.ZipOutputStream
		Dim zfi As java.util.zip.ZipFile

		Try
			' Any existing file is removed first, so the result is a fresh archive rather than an
			' extended one.
			If System.IO.File.Exists(FilePath) Then
				System.IO.File.Delete(FilePath)
			End If

			zos = New java.util.zip.ZipOutputStream(New java.io.FileOutputStream(FilePath))
		Finally
			Try
				' Errors from closing are swallowed; whether the file exists afterwards decides
				' the result below.
				zos.close()
			Catch
			End Try
		End Try

		' The returned ZipFile has already been closed; Nothing means no file was created.
		If System.IO.File.Exists(FilePath) Then
			zfi = New java.util.zip.ZipFile(FilePath)
			Try
				zfi.close()
			Catch
			End Try
			Return zfi
		Else
			Return Nothing
		End If

	End Function

	Private Shared Function pGetZipFile(ByVal FilePath As String, ByVal CreateOnNoExist As Boolean) As java.util.zip.ZipFile

		Dim zfi As java.util.zip.ZipFile

		' When the file is missing and CreateOnNoExist is False, zfi stays Nothing, the Close
		' below fails silently, and Nothing is returned.
		If System.IO.File.Exists(FilePath) Then
			zfi = New java.util.zip.ZipFile(FilePath)
		ElseIf CreateOnNoExist Then
			zfi = pCreateZipFile(FilePath)
		End If

		Try
			zfi.close()
		Catch

		End Try

		Return zfi
	End Function

	Private Shared Function pResolveEntryPath(ByVal BasePath As String, ByVal EntryName As String) As String

		' An empty or null base path means the current directory; a trailing separator is added so
		' a sibling such as C:\outside cannot pass the prefix test for C:\out.
		Dim root As String = System.IO.Path.GetFullPath(If(String.IsNullOrEmpty(BasePath), ".", BasePath))
		If Not root.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) Then
			root &= System.IO.Path.DirectorySeparatorChar
		End If

		Dim full As String = System.IO.Path.GetFullPath(System.IO.Path.Combine(root, EntryName))
		' Example: with root C:\out\, entry a\b.txt resolves to C:\out\a\b.txt and is returned,
		' while ..\x.txt resolves to C:\x.txt, fails the case-insensitive prefix test and yields
		' Nothing.
		If full.StartsWith(root, System.StringComparison.OrdinalIgnoreCase) Then
			Return full
		End If

		Return Nothing
	End Function

	Public Shared Sub CopyStream(ByVal FromStream As java.io.InputStream, ByVal ToStream As java.io.OutputStream)

		pCopyStream(FromStream, ToStream)

	End Sub

	Public Shared Sub CopyEntries(ByVal FromFile As java.util.zip.ZipFile, _
		 ByVal ToStream As java.util.zip.ZipOutputStream, ByVal Filter As ZipEntryFilter)

		pCopyEntries(FromFile, ToStream, Filter)

	End Sub

	Public Shared Function CreateZipFile(ByVal FilePath As String) As java.util.zip.ZipFile

		Return CreateZipFile(FilePath, True)

	End Function

	Public Shared Function CreateZipFile(ByVal FilePath As String, ByVal Overwrite As Boolean) As java.util.zip.ZipFile

		' If the file exists and Overwrite is False, no branch returns, so the function returns
		' Nothing and the file is left untouched.
		If System.IO.File.Exists(FilePath) Then
			If Overwrite Then
				Return pCreateZipFile(FilePath)
			Else

			End If
		Else
			Return pCreateZipFile(FilePath)
		End If

	End Function

	Public Shared Function GetZipFile(ByVal FilePath As String) As java.util.zip.ZipFile

		Return pGetZipFile(FilePath, True)

	End Function

	Public Shared Function GetZipFile(ByVal FilePath As String, ByVal CreateOnNoExist As Boolean) As java.util.zip.ZipFile

		Return pGetZipFile(FilePath, CreateOnNoExist)

	End Function

	Public Shared Function AddEntry(ByVal Path As String, _
		 ByVal EntryName As String, _
		 ByVal OutputStream As java.util.zip.ZipOutputStream) As Boolean

		Return AddEntry(Path, New ZipEntry(EntryName), OutputStream)

	End Function

	Public Shared Function AddEntry(ByVal Path As String, _
		 ByVal Entry As java.util.zip.ZipEntry, _
		 ByVal OutputStream As java.util.zip.ZipOutputStream) As Boolean

		Dim res As Boolean = True

		' putNextEntry sits outside the Try, so its errors propagate; errors opening or copying
		' the file only make the result False, and the entry is still closed.
		Entry.setMethod(java.util.zip.ZipEntry.DEFLATED)
		OutputStream.putNextEntry(Entry)

		Try
			Dim fis As New java.io.FileInputStream(Path)
			Try
				pCopyStream(fis, OutputStream)

			Catch
				res = False
			Finally
				fis.close()
			End Try
		Catch
			res = False
		Finally
			Try
				OutputStream.closeEntry()
			Catch

			End Try
		End Try

		Return res
	End Function

	Public Shared Function ExtractEntry(ByVal File As ZipFile, ByVal Entry As ZipEntry, ByVal Path As String) As Boolean

		Return ExtractEntry(File, Entry, Path, True)

	End Function

	Public Shared Function ExtractEntry(ByVal File As ZipFile, ByVal Entry As ZipEntry, ByVal Path As String, ByVal Overwrite As Boolean) As Boolean

		Dim res As Boolean
		Dim ins As java.io.InputStream
		Dim ous As java.io.OutputStream
		Dim fpath As String

		If Not Entry.isDirectory Then

			fpath = pResolveEntryPath(Path, Entry.getName)
			If fpath Is Nothing Then
				Return False
			End If

			' With Overwrite False an existing file survives, the next check skips extraction, and
			' res stays False, so ExtractAllEntries does not count it.
			If System.IO.File.Exists(fpath) Then
				If Overwrite Then
					System.IO.File.Delete(fpath)
				End If
			End If


			If Not System.IO.File.Exists(fpath) Then
				System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(fpath))
				Try
					ins = File.getInputStream(Entry)
					ous = New java.io.FileOutputStream(fpath)
					pCopyStream(ins, ous)
					res = True
				Finally
					If ous IsNot Nothing Then ous.close()
					If ins IsNot Nothing Then ins.close()
				End Try
			End If

		Else
			fpath = pResolveEntryPath(Path, Entry.getName)
			If fpath Is Nothing Then
				Return False
			End If

			' Directory entries are created if needed and reported as extracted even when they
			' already exist.
			System.IO.Directory.CreateDirectory(fpath)

			res = True
		End If

		Return res

	End Function

	Public Shared Function ExtractAllEntries(ByVal File As ZipFile, ByVal Path As String) As Integer

		Return ExtractAllEntries(File, Path, True)

	End Function

	Public Shared Function ExtractAllEntries(ByVal File As ZipFile, ByVal Path As String, ByVal Overwrite As Boolean) As Integer
		Dim ExtractedEntries As Integer
		Dim ze As ZipEntry
		For Each ze In New EnumerationAdapter(File.entries)
			' The count covers only entries reported True, directories included; entries rejected
			' by path resolution or skipped because of Overwrite add nothing.
			If ExtractEntry(File, ze, Path, Overwrite) Then
				ExtractedEntries += 1
			End If
		Next
		Return ExtractedEntries
	End Function
End Class
End Namespace
