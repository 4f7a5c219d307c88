Imports java.util.zip

Namespace SOLNEREXZip
''' <summary>
''' Wraps one archive path, its open ZipFile, and a collection of entries. Additions and deletions
''' are staged in Entries and reach disk only through Update.
''' </summary>
Public Class SOLNEREXZipFile
	Private _FilePath As String
	Private _SaveFullPathInfo As Boolean
	Private _ZipFile As java.util.zip.ZipFile
	Private _Entries As SOLNEREXZipEntries
	Private _IsOpened As Boolean

	Friend ReadOnly Property ZipFile() As java.util.zip.ZipFile
		Get
			Return _ZipFile
		End Get
	End Property

	Public Property FilePath() As String
		Get
			Return _FilePath
		End Get
		Set(ByVal Value As String)
			_FilePath = Value
		End Set
	End Property

	Public Property SaveFullPathInfo() As Boolean
		Get
			Return _SaveFullPathInfo
		End Get
		Set(ByVal Value As Boolean)
			_SaveFullPathInfo = Value
		End Set
	End Property

	Public ReadOnly Property FileName() As String
		Get
			Return System.IO.Path.GetFileName(_FilePath)
		End Get
	End Property

	Public ReadOnly Property Path() As String
		Get
			Return System.IO.Path.GetDirectoryName(_FilePath)
		End Get
	End Property

	Public ReadOnly Property Entries() As SOLNEREXZipEntries
		Get
			Return _Entries
		End Get
	End Property

	Public Sub New()
		MyBase.new()


		_Entries = New SOLNEREXZipEntries()
		_Entries.SOLNEREXZipFile = Me


	End Sub

	Public Sub New(ByVal FilePath As String)
		Me.New()

		_FilePath = FilePath


	End Sub

	Private Sub pGetZipEntries()
		Dim ze As ZipEntry

		_Entries.Reset()


		For Each ze In New EnumerationAdapter(_ZipFile.entries())
			_Entries.AddZipEntryToCollection(ze)
		Next


	End Sub

	''' <summary>
	''' Throws when FilePath is Nothing. Returns False and leaves the state unchanged when the file
	''' is missing and CreateOnNoExist is False. On success, Entries is rebuilt from the archive,
	''' which drops any staged changes.
	''' </summary>
	Private Function pOpenZipFile(ByVal CreateOnNoExist As Boolean) As Boolean
		Dim result As Boolean

		If _FilePath Is Nothing Then
			Throw New System.ArgumentNullException("FilePath")
		End If

		If System.IO.File.Exists(_FilePath) Then
			_ZipFile = New java.util.zip.ZipFile(_FilePath)
			result = True
		ElseIf CreateOnNoExist Then
			_ZipFile = SOLNEREXZipUtilities.CreateZipFile(_FilePath)
			result = True
		End If

		If result Then
			_IsOpened = True
			pGetZipEntries()
		End If

		Return result
	End Function

	''' <summary>
	''' Entries are cleared first, so they are gone even if closing fails. Every failure is
	''' swallowed.
	''' </summary>
	Private Sub pCloseZipFile()

		Try
			_Entries.Reset()
			_ZipFile.close()
			_ZipFile = Nothing
			_IsOpened = False
		Catch

		End Try
	End Sub

	Private Sub pCopyEntries(ByVal ZOutputStream As java.util.zip.ZipOutputStream)
		' copies the entries existing in the ZipInputStream, 
		' only if the system 'knows' they aren't been 
		' deleted (not inside the SOLNEREXZipEntries_ object).
		' they could exists but the system has never 
		' created a SOLNEREXZipEntry pointing to them,
		' in which case the method won't copy them
		' because it would be impossible to add
		' them back to the caller to manipulate them
		' "as if they existed in the first place"


		Dim ins As java.io.InputStream
		Dim ze As ZipEntry

		For Each ze In New EnumerationAdapter(_ZipFile.entries())

			' Archive entries are keyed by their entry name, so an entry removed from the
			' collection is left out of the rewritten archive.
			If _Entries.EntryExists(ze.getName) Then
				ins = _ZipFile.getInputStream(ze)
				Try
					ze.setCompressedSize(-1)
					ZOutputStream.putNextEntry(ze)
					Try
						SOLNEREXZipUtilities.CopyStream(ins, ZOutputStream)
					Finally
						Try
							ZOutputStream.closeEntry()
						Catch
						End Try
					End Try
				Finally
					Try
						ins.close()
					Catch
					End Try
				End Try
			End If
		Next


	End Sub

	Public Function Open() As Boolean
		Return pOpenZipFile(True)
	End Function

	Public Function Open(ByVal CreateOnNoExist As Boolean) As Boolean
		Return pOpenZipFile(CreateOnNoExist)
	End Function

	Public Function Open(ByVal FilePath As String) As Boolean

		_FilePath = FilePath
		Return pOpenZipFile(True)



	End Function

	Public Function Open(ByVal FilePath As String, ByVal CreateOnNoExist As Boolean) As Boolean
		_FilePath = FilePath
		Return pOpenZipFile(CreateOnNoExist)
	End Function

	''' <summary>
	''' Aggiorna l'archivio zippato inserendo i file aggiunti
	''' in SOLNEREXZipEntries_.
	''' </summary>
	''' <remarks></remarks>
	Public Function Update(Optional ByVal StartPath As String = "") As Boolean
		' A ZIP file cannot be updated. All files must be recreated
		' This method will recreate the zip file (with the same file name)
		' without losing all the existing entries not modified in the 
		' runtime or inside the deleted ones

		Dim ZipFileName As String = _ZipFile.getName
		' The archive is written to a temporary file first, because the source ZipFile is still
		' being read during the copy.
		Dim TempZipFileName As String = System.IO.Path.GetTempFileName
		Dim ZipOStream As New ZipOutputStream(New java.io.FileOutputStream(TempZipFileName))

		Try

			pCopyEntries(ZipOStream)

			Dim zen As SOLNEREXZipEntry

			For Each zen In _Entries
				' Only staged files are written here. Staged directories add no entry of their
				' own, because their files were staged one by one.
				If Not zen.IsZipEntry AndAlso Not zen.IsDirectory Then
					zen.ZipEntry = _Entries.AddEntryToZip(zen.Path, ZipOStream, StartPath)
				End If
			Next

		Finally
			ZipOStream.close()
			' The source must be closed before File.Copy can overwrite it.
			_ZipFile.close()
		End Try

		' Now overwrite the previous zip file
		System.IO.File.Copy(TempZipFileName, ZipFileName, True)
		System.IO.File.Delete(TempZipFileName)

		' Reopening reloads Entries from the new archive, so newly added files are now keyed by
		' entry name instead of disk path. A False from Open is ignored, and Update returns True
		' whenever it finishes without an exception.
		Open()

		Return True
	End Function

	''' <summary>
	''' Needs an opened archive, because _ZipFile is passed through unchecked.
	''' </summary>
	Public Function ExtractAllTo(ByVal Path As String) As Integer
		Return SOLNEREXZipUtilities.ExtractAllEntries(_ZipFile, Path)
	End Function

	Public Function ExtractAllTo(ByVal Path As String, ByVal Overwrite As Boolean) As Integer
		Return SOLNEREXZipUtilities.ExtractAllEntries(_ZipFile, Path, Overwrite)
	End Function

	Public Sub Close()
		pCloseZipFile()
	End Sub

	''' <summary>
	''' Unlike Close, this also clears the path and the SaveFullPathInfo setting.
	''' </summary>
	Public Sub Reset()
		pCloseZipFile()

		_FilePath = Nothing
		_SaveFullPathInfo = False
	End Sub

	Public Function IsOpened() As Boolean
		Return _IsOpened
	End Function
End Class
End Namespace
