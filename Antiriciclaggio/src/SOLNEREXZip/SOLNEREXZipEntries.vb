Namespace SOLNEREXZip

''' <summary>
''' Holds either a staged disk item (Path set, ZipEntry Nothing) or an entry read from the archive
''' (Path Nothing, ZipEntry set).
''' </summary>
Public Class SOLNEREXZipEntry

	Private _Path As String
	Private _ZipEntry As java.util.zip.ZipEntry
	Private _SOLNEREXZipFile As SOLNEREXZipFile
	Private _Key As String
	' The directory that AddDirectory was given when this file was staged, or Nothing.
	Friend EntryRootPath As String


	Friend Property SOLNEREXZipFile() As SOLNEREXZipFile
		Get
			Return _SOLNEREXZipFile
		End Get
		Set(ByVal Value As SOLNEREXZipFile)
			_SOLNEREXZipFile = Value
		End Set
	End Property

	Friend Property ZipEntry() As java.util.zip.ZipEntry
		Get
			Return _ZipEntry
		End Get
		Set(ByVal Value As java.util.zip.ZipEntry)
			_ZipEntry = Value
		End Set
	End Property

	Public Property Path() As String
		Get
			Return _Path
		End Get
		Set(ByVal Value As String)
			_Path = Value
		End Set
	End Property

	Public Property Key() As String
		Get
			Return _Key
		End Get
		Set(ByVal Value As String)
			_Key = Value
		End Set
	End Property

	Public Sub New()
	End Sub

	Public Sub New(ByVal Path As String)
		Me.New()
		_Path = Path
	End Sub

	''' <summary>
	''' A staged item is checked on disk. An archive entry is checked by its metadata. If both are
	''' Nothing, the swallowed exception leaves the default False.
	''' </summary>
	Public Function IsDirectory() As Boolean


		If _Path Is Nothing Then
			Try
				Return _ZipEntry.isDirectory
			Catch

			End Try
		Else
			Return System.IO.Directory.Exists(_Path)
		End If


	End Function

	Public Function IsFile() As Boolean

		If _Path Is Nothing Then
			Try
				Return Not _ZipEntry.isDirectory
			Catch

			End Try
		Else
			Return System.IO.File.Exists(_Path)
		End If

	End Function

	Public Function IsZipEntry() As Boolean

		Return Not (_ZipEntry Is Nothing)

	End Function

	Public Function ExtractTo(ByVal Path As String) As Boolean

		If _ZipEntry Is Nothing Then
			Throw New System.ArgumentException("EntryName was not specified.")
		ElseIf _SOLNEREXZipFile.ZipFile Is Nothing Then
			Throw New java.util.zip.ZipException("No Zip File associated to entry.")
		Else
			Return SOLNEREXZipUtilities.ExtractEntry(_SOLNEREXZipFile.ZipFile, _ZipEntry, Path)
		End If
	End Function

	''' <summary>
	''' Only removes the item from the collection. The archive changes on the next Update.
	''' </summary>
	Public Sub Delete()
		If _ZipEntry Is Nothing Then
			Throw New System.ArgumentException("EntryName was not specified.")
		ElseIf _SOLNEREXZipFile.ZipFile Is Nothing Then
			Throw New java.util.zip.ZipException("No Zip File associated to entry.")
		Else
			_SOLNEREXZipFile.Entries.DeleteEntry(_Key)
		End If
	End Sub

	Public Sub Reset()
		_Path = Nothing
		_Key = Nothing
		_ZipEntry = Nothing
	End Sub
End Class

''' <summary>
''' A VB Collection keyed by entry name for archive entries and by disk path for staged items. Keys
''' compare case-insensitively, and adding a duplicate key throws.
''' </summary>
Public Class SOLNEREXZipEntries
	Implements System.Collections.IEnumerable


	Private _Entries As Collection

	Private _SOLNEREXZipFile As SOLNEREXZipFile

	''' <summary>
	''' Serve solo per facilitare il popolamento delle entries quando
	''' si ha a che fare con una directory. Il percorso completo sarà
	''' rimosso allineando il nome delle entries al contenuto della
	''' directory
	''' </summary>
	''' <remarks></remarks>
	Private _EntryRootPath As String

	Friend Property SOLNEREXZipFile() As SOLNEREXZipFile
		Get
			Return _SOLNEREXZipFile
		End Get
		Set(ByVal Value As SOLNEREXZipFile)
			_SOLNEREXZipFile = Value
		End Set
	End Property

	''' <summary>
	''' Index is 1-based, as in every VB Collection. An index out of range returns Nothing.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal Index As Integer) As SOLNEREXZipEntry
		Get
			Try
				Return _Entries.Item(Index)
			Catch

			End Try
		End Get
	End Property

	Default Public ReadOnly Property Item(ByVal Key As String) As SOLNEREXZipEntry
		Get
			Try
				Return _Entries.Item(Key)
			Catch

			End Try
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			Return _Entries.Count
		End Get
	End Property

	Public Sub New()
		_Entries = New Collection()

	End Sub

	''' <summary>
	''' Builds the entry name. Without full paths and with no root kept for the file,
	''' "C:\data\sub\a.txt" becomes "a.txt". With root "C:\data", it becomes "sub\a.txt". With full
	''' paths, GetPathRoot "C:\" is stripped to give "data\sub\a.txt". With StartPath "data", InStr
	''' finds position 4, so 4+4+1=9 and Mid gives "sub\a.txt".
	''' </summary>
	Friend Function AddEntryToZip(ByVal FilePath As String, ByVal ZipOStream As java.util.zip.ZipOutputStream, ByVal StartPath As String) As java.util.zip.ZipEntry

		Dim ze As java.util.zip.ZipEntry
		Dim InS As java.io.InputStream
		Dim res As String
		Dim start As Integer
		Dim Root As String = Me(FilePath).EntryRootPath

		If Not _SOLNEREXZipFile.SaveFullPathInfo Then

			If Root Is Nothing Then
				res = System.IO.Path.GetFileName(FilePath)
			Else
				res = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(FilePath).Substring(Root.Length), _
				 System.IO.Path.GetFileName(FilePath))

				If res.StartsWith("\") Then
					res = res.Substring(1)
				End If
			End If
		Else
			res = System.IO.Path.GetFullPath(FilePath).Substring(System.IO.Path.GetPathRoot(FilePath).Length)
			If StartPath.Length > 0 Then
				' The match is case-insensitive and runs against FilePath as given, not the full
				' path.
				start = InStr(1, FilePath, StartPath, CompareMethod.Text)
				If start > 0 Then
					start = start + Len(StartPath) + 1
					res = Mid$(FilePath, start)
				End If
			End If
		End If

		ze = New java.util.zip.ZipEntry(res)

		ze.setMethod(java.util.zip.ZipEntry.DEFLATED)
		ZipOStream.putNextEntry(ze)

		InS = New java.io.FileInputStream(FilePath)

		Try
			SOLNEREXZipUtilities.CopyStream(InS, ZipOStream)
		Finally
			InS.close()
			ZipOStream.closeEntry()
		End Try

		Return ze

	End Function

	''' <summary>
	''' Throws if two archive entries share a name, because the name is the collection key.
	''' </summary>
	Friend Function AddZipEntryToCollection(ByVal ZEntry As java.util.zip.ZipEntry) As SOLNEREXZipEntry


		Dim out As New SOLNEREXZipEntry()

		out.Path = Nothing
		out.SOLNEREXZipFile = _SOLNEREXZipFile
		out.ZipEntry = ZEntry
		out.Key = ZEntry.getName()
		_Entries.Add(out, ZEntry.getName, Nothing, Nothing)

		Return out
	End Function

	''' <summary>
	''' Aggiunge un file all'elenco delle entry
	''' </summary>
	''' <param name="FilePath">Il percorso completo del file che deve essere aggiunto</param>
	''' <remarks></remarks>
	Public Function AddFile(ByVal FilePath As String) As SOLNEREXZipEntry
		' Requires the file to exist and the archive to be open. Adding the same path again
		' returns the existing staged entry.
		Dim zen As SOLNEREXZipEntry

		If Not System.IO.File.Exists(FilePath) Then
			Throw New System.IO.FileNotFoundException
		End If

		If _SOLNEREXZipFile.ZipFile Is Nothing Then
			Throw New System.IO.IOException("The zip file was not opened.")
		End If


		If Not Me.EntryExists(FilePath) Then
			zen = New SOLNEREXZipEntry()
			zen.SOLNEREXZipFile = _SOLNEREXZipFile
			zen.Path = FilePath
			zen.Key = FilePath
			zen.EntryRootPath = _EntryRootPath
			_Entries.Add(zen, FilePath, Nothing, Nothing)
		Else
			zen = _Entries(FilePath)
		End If

		Return zen

	End Function

	''' <summary>
	''' Aggiunge una directory all'elenco delle entry. Il percorso
	''' completo sarà rimosso nell'inserimento in archivio e saranno
	''' mantenuti solo i percorsi interni.
	''' </summary>
	''' <param name="Path">Il percorso completo della directory da aggiungere</param>
	''' <remarks></remarks>
	Public Function AddDirectory(ByVal Path As String) As SOLNEREXZipEntry

		Return AddDirectory(Path, True)

	End Function

	''' <summary>
	''' Aggiunge una directory all'elenco delle entry. Il percorso
	''' completo sarà rimosso nell'inserimento in archivio e saranno
	''' mantenuti solo i percorsi interni.
	''' </summary>
	''' <param name="Path">Il percorso completo della directory da aggiungere</param>
	''' <remarks>
	''' Il chiamato é responsabile di verificare che si possa accedere
	''' al file system</remarks>
	Public Function AddDirectory(ByVal Path As String, ByVal RecurseSubDirectories As Boolean) As SOLNEREXZipEntry
		Dim OutputEntry As SOLNEREXZipEntry
		Dim SubDirectory As String
		Dim fpath As String

		If _EntryRootPath Is Nothing Then
			_EntryRootPath = Path
		End If

		OutputEntry = New SOLNEREXZipEntry(Path)
		OutputEntry.SOLNEREXZipFile = _SOLNEREXZipFile
		OutputEntry.Key = Path
		_Entries.Add(OutputEntry, Path, Nothing, Nothing)


		' Add the files to the zip file
		For Each fpath In System.IO.Directory.GetFiles(Path)
			' This is a case-insensitive compare of full paths against the archive's own path.
			If _SOLNEREXZipFile.FilePath Is Nothing OrElse String.Compare(System.IO.Path.GetFullPath(fpath), System.IO.Path.GetFullPath(_SOLNEREXZipFile.FilePath), True) <> 0 Then
				AddFile(fpath)
			End If
		Next

		' Add the remaining subdirectories to the zip file
		If RecurseSubDirectories Then
			For Each SubDirectory In System.IO.Directory.GetDirectories(Path)
				' Nested levels use the one-argument overload, which always recurses.
				AddDirectory(SubDirectory)
			Next
		End If

		' Save only internal paths to zip
		If (Not _EntryRootPath Is Nothing) Then
			If _EntryRootPath.Equals(Path) Then
				_EntryRootPath = Nothing
			End If
		End If

		Return OutputEntry

	End Function

	Public Sub Reset()
		_Entries = New Collection

		_EntryRootPath = Nothing
	End Sub

	''' <summary>
	''' Collection lookup throws on a missing key, and that is reported as False.
	''' </summary>
	Public Function EntryExists(ByVal Key As String) As Boolean
		Try
			Return Not (_Entries(Key) Is Nothing)
		Catch
			Return False
		End Try
	End Function

	''' <summary>
	''' Throws when Key is not in the collection.
	''' </summary>
	Public Sub DeleteEntry(ByVal Key As String)

		_Entries.Remove(Key)

	End Sub

	Public Sub DeleteEntry(ByVal Entry As SOLNEREXZipEntry)
		If Not Entry Is Nothing Then
			DeleteEntry(Entry.Key)
		End If
	End Sub

	Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
		Return _Entries.GetEnumerator
	End Function

End Class
End Namespace
